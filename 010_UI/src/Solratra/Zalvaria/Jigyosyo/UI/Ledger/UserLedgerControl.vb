' Maintains a ledger of users: a list sheet on the left is filled from
' UserLedgerController.GetUsers, and a detail pane on the right shows one user's basic fields plus
' six tabbed sub-controls. The flags editting, isNew, isKakutei and checkFlag track the mode:
' default (pane disabled), insert (a blank User where only the basic tab works until 確定), or
' update (a loaded user with all tabs open). Saving runs btn_Left_Click, then CheckData, then
' RegistUser, then AssembleUser, then the controller's RegistUser or ModifyUser, and finally
' UpdateUserList reloads the sheet. On return, registered observers are notified and the control
' disposes itself.
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
''' <summary>
''' Implements IMenuClosingHandler so the hosting menu can ask it, through DoHandle, whether a close
''' may go ahead while a user is being edited.
''' </summary>
Public Class UserLedgerControl
    Implements IMenuClosingHandler

    'ふりがな取得用IME
    Friend WithEvents Furigana As GrapeCity.Win.Editors.GcIme = New GrapeCity.Win.Editors.GcIme()

    ''' <summary>
    ''' Holds the observer given to the second constructor; DoReturn calls NotifyMenu on it just
    ''' before disposing this control.
    ''' </summary>
    Private observable As UIObservable = New UIObservable()

    '編集中かを判断するフラグ
    Private editting As Boolean = False
    'データチェックを行うフラグ
    Private checkFlag As Boolean = False
    '新規作成かを判断するフラグ
    Private isNew As Boolean = False
    ''' <summary>
    ''' Becomes true only after the first branch of btn_kakutei_Click validates and assembles a new
    ''' user. tab_Main_Selecting reads it to let a new user leave the basic tab. SetDefaultMode,
    ''' SetInsertMode and the クリア branch reset it.
    ''' </summary>
    Private isKakutei As Boolean = False
    '住所入力画面
    Private addressForm As UserLedgerAddressForm = New UserLedgerAddressForm()
    '利用者情報TO
    Private currentUser As User
    '利用者リスト
    Private currentUsers As IList
    ''' <summary>
    ''' Stays false until Load has filled the list and the insurer combo. Until then, the tab_Main
    ''' and tab_Users handlers return at once, so selection changes made during setup run no guide
    ''' or list logic.
    ''' </summary>
    Private eventCtl As Boolean = False
    ''' <summary>
    ''' A single print dialog is reused for every print; each call passes it the insured number and
    ''' insurer number of the active list row.
    ''' </summary>
    Private printForm As UserPrintForm = New UserPrintForm()
    '現在のタブ位置
    Private tabControlIndex As Integer = 0

#Region "フォームロード"
    ''' <summary>
    ''' Needed by the forms designer; the observer overload chains into it.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' コンストラクタ.
    ''' </summary>
    ''' <param name="observer">オブザーバ</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal observer As IUIObserver)
        ' Must come first so InitializeComponent has built every child control before an observer
        ' is attached.
        Me.New()
        Me.observable.AddObserver(observer)
    End Sub

    ''' <summary>
    ''' Load order matters: the IME hook is attached, the guide is shown for tab 0, the list is
    ''' filled, the insurer combo is filled, and only then is eventCtl raised. tab_Main is disabled
    ''' first so nothing can be edited before a user is opened.
    ''' </summary>
    Private Sub UserLedgerControl_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Makes the GcIme component raise ResultString for conversions typed into ied_Name;
        ' Furigana_ResultString appends each reading to ied_Furigana.
        Me.Furigana.SetCausesImeEvent(Me.ied_Name, True)
        '初期表示で選択されているタブは実行されないため、ここで表示処理を実行する
        Me.tab_Main.Enabled = False
        ' Only BusinessException is caught. If SetUserList throws, the insurer combo is not filled
        ' and eventCtl stays false, so the tab handlers keep ignoring events.
        Try
            Me.SetGuide()
            '利用者情報をスプレッドにセット
            Me.SetUserList()
            '保険者情報を利用者情報入力部の保険者コンボボックスにセット
            Me.SetInsuranceData()
            eventCtl = True
            Me.tab_List.SelectedIndex = 1

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

#Region "ボタンクリックイベント"
    ''' <summary>
    ''' ToolBarのボタン押下イベント.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick

        ' The position of the clicked button picks the action: 0 returns, 2 creates, 3 deletes, 5
        ' prints. Any other index does nothing.
        Select Case Me.tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                '戻る
                Me.DoReturn()

            ' While editing, the C002 confirmation guards the unsaved data. Only on Yes is
            ' currentUser dropped before CreateNewUser replaces it with a blank User. When not
            ' editing, a new user starts at once.
            Case 2
                '新規作成
                If editting Then
                    If MessageBoxViewer.ShowDialog("C002") <> System.Windows.Forms.DialogResult.Yes Then
                        Exit Sub
                    End If
                    currentUser = Nothing
                End If
                Me.CreateNewUser()

            ' RemoveUser does its own confirmations; a BusinessException from the controller is
            ' shown here, and the list is then left as it was.
            Case 3
                '削除
                Try
                    Me.RemoveUser()
                Catch ex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try

            ' Columns 1 and 2 of the active row hold the insured number and insurer number written
            ' by SetUserList or SetSelectedUserList. The print button is disabled whenever the
            ' sheet has no rows, so a row exists to read.
            Case 5
                '印刷
                Dim index As Integer = Me.spr_RiyousyaList_Sheet1.ActiveRowIndex
                Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_RiyousyaList_Sheet1.Models.Data

                Dim userInsuredNo As String = model.GetValue(index, 1).ToString()

                Dim userInsuranceNo As String = model.GetValue(index, 2).ToString()


                printForm.ShowDialog(Me, userInsuredNo, userInsuranceNo)
        End Select

    End Sub


    ''' <summary>
    ''' A double-click on a data cell takes the same path as the right-arrow button, opening that
    ''' user for update. Setting Cancel stops the spread from continuing its own double-click
    ''' handling.
    ''' </summary>
    Private Sub spr_RiyousyaList_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_RiyousyaList.CellDoubleClick

        'ヘッダクリックは選択だけ
        If e.ColumnHeader = True Then
            Exit Sub
        End If

        Me.btn_Right_Click(sender, e)
        e.Cancel = True

    End Sub

    ''' <summary>
    ''' While a user is being edited or created, clicking another row asks C002. Yes discards the
    ''' pane through SetDefaultMode and moves the selection to the clicked row. No cancels the click
    ''' so the highlighted row stays on the user being edited.
    ''' </summary>
    Private Sub spr_RiyousyaList_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_RiyousyaList.CellClick

        'ヘッダクリックは選択だけ
        If e.ColumnHeader = True Then
            Exit Sub
        End If

        If editting OrElse isNew Then
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                SetDefaultMode()
                Me.spr_RiyousyaList_Sheet1.ClearSelection()
                Me.spr_RiyousyaList_Sheet1.ActiveRowIndex = e.Row
                ' Selects one row starting at column 0 and three columns wide; ActiveRowIndex was
                ' set just before, so GetSelectedUser and SetUserData will read this row.
                Me.spr_RiyousyaList_Sheet1.AddSelection(e.Row, 0, 1, 3)
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub
    ''' <summary>
    ''' 右矢印ボタン押下イベント.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click

        ' Opens the active row for update. Unsaved edits are confirmed first, and answering No
        ' leaves everything unchanged.
        If isNew OrElse editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
                Me.ResumeLayout()
                Exit Sub
            End If
        End If

        Dim controller As New UserLedgerController()
        Dim insuranceNo As String = String.Empty
        ' insuranceNo is passed to HasUntransmission and then used as the first argument of W045.
        ' When the call returns true, the user can still be viewed and edited, but btn_Left is
        ' disabled after SetUpdateMode has enabled it, so changes cannot be saved from here.
        If controller.HasUntransmission(Me.GetSelectedUser(), insuranceNo) Then
            Dim args(1) As String
            args(0) = insuranceNo
            args(1) = "利用者"
            MessageBoxViewer.ShowDialog("W045", args)
            Me.SetUpdateMode()
            Me.btn_Left.Enabled = False
        Else
            Me.SetUpdateMode()
        End If

        ' Runs after SetUpdateMode because SetUpdateMode leaves ctrl_UserInsuranceInfo untouched,
        ' and SetUserData then enables or disables it depending on IsLifeInsurance.
        Me.SetUserData()
        Me.ActiveControl = Me.ied_Name
    End Sub


    ''' <summary>
    ''' 左矢印ボタン押下イベント.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Left.Click

        ' The save path. CheckData validates the basic fields. A life-insurance user must have a
        ' public expense with law number 12, checked by HasPublicExpenseLifeProtection. Any other
        ' user must have at least one insurance, or N093 is raised with focus on btn_kakutei. If a
        ' sub-control still has an edit open, C024 names that section, and No stops the save.
        Try
            Me.CheckData()
            If currentUser.IsLifeInsurance() Then
                Me.HasPublicExpenseLifeProtection()
            End If

            If currentUser.IsLifeInsurance = False AndAlso _
                currentUser.GetUserInsurances().Count = 0 Then
                Throw New InvalidDataException("N093", Me.btn_kakutei)
            End If

            ' Only the first editing section, in GetUserEditting's fixed order, is named in the
            ' confirmation, even when several are open.
            Dim editType As UserEditType = GetUserEditting()

            If editType <> UserEditType.UserUnmodified Then
                Dim msg As String = "C024"
                Dim args(0) As String
                args(0) = GetUserEdittingName(editType)
                If MessageBoxViewer.ShowDialog(msg, args) = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' If RegistUser throws, SetDefaultMode is skipped, so the pane stays in its editing
            ' mode with the user's input intact.
            Me.RegistUser()
            Me.SetDefaultMode()
            ' UpdateUserList has already moved the active row to the saved user; this scrolls the
            ' sheet so that row is visible.
            Me.spr_RiyousyaList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Bottom, FarPoint.Win.Spread.HorizontalPosition.Right)

        Catch ex As InvoiceException
            ' InvoiceException comes from RegistUser's reduction-rate rule and is shown as a
            ' warning; nothing has been registered or modified at that point.
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As InvalidDataException
            ' The exception carries a message code and, for most checks, the control at fault.
            ' That control receives focus so the user lands on the field to correct.
            ' HasPublicExpenseLifeProtection's N090 carries no control, so focus is not moved.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub
    ''' <summary>
    ''' 「住所等」ボタン押下イベント.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Memo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Memo.Click

        ' The one addressForm instance is shared across users; it receives the address object held
        ' by currentUser, and ClearUserInfo empties it between users.
        addressForm.ShowDialog(Me, Me.currentUser.GetAddress())

    End Sub

    ''' <summary>
    ''' 氏名テキストボックステキスト変更時イベント.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_UserName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Name.TextChanged
        ' ResultString only ever appends to ied_Furigana, so the reading is reset here once the
        ' name is emptied; otherwise old readings would stay in front of the new ones.
        If Me.ied_Name.Text.Length = 0 Then
            Me.ied_Furigana.Text = String.Empty
        End If

    End Sub

#End Region

#Region "保険者コンボボックス"
    Private Sub icmb_HokensyaNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_HokensyaNo.KeyDown
        '保険者コンボボックス上でDELキーが押下された場合の処理
        If e.KeyCode = Keys.Delete Then
            ' Clears the insurer choice; CheckData's required check on icmb_HokensyaNo then
            ' applies to the empty combo.
            Me.icmb_HokensyaNo.SelectedIndex = -1
        End If
    End Sub
#End Region

#Region "ふりがな コードをセット"
    ''' <summary>
    ''' コードをセットイベント
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Furigana_ResultString(ByVal sender As Object, ByVal e As GrapeCity.Win.Editors.ResultStringEventArgs) Handles Furigana.ResultString
        ' Each IME conversion result is added to the end of the existing reading. Typing a name in
        ' two conversions therefore builds the reading in two parts.
        Me.ied_Furigana.Text += e.ReadString
    End Sub
#End Region

#Region "入力ガイドをセット"
    ''' <summary>
    ''' 入力ガイドをセットする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGuide()
        ' Maps tab_Main positions 0 to 5 to help pages under the application's HTML directory; any
        ' other index keeps the current page. Drag-and-drop onto the browser is then switched off
        ' so a dropped file cannot replace the guide.
        Select Case Me.tab_Main.SelectedIndex
            Case 0
                Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Ledger/UserLedger.html")
            Case 1
                Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Ledger/UserPublicExpenseInfo.html")
            Case 2
                Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Ledger/UserCareStateInfo.html")
            Case 3
                Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Ledger/UserServiceInfo.html")
            Case 4
                Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Ledger/UserSyafukuInfo.html")
            Case 5
                Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Ledger/UserJusyochiInfo.html")
        End Select
        Me.WebBrowser.RegisterAsDropTarget = False
    End Sub
#End Region

#Region "新規作成・確定・クリア・削除モード"

    ''' <summary>
    ''' 画面非活性状態にする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDefaultMode()

        ' Returns the screen to its idle state. It clears every field, selects and disables
        ' tab_Main, whitens backgrounds, greys all six tab captions and resets the 確定 button. It
        ' re-enables the right arrow, delete and print, disables the left arrow, and clears
        ' editting and isNew.
        Me.ClearUserInfo()
        Me.tab_Main.SelectedIndex = 0
        Me.tab_Main.Enabled = False
        Me.SetAllControlBackColor(Color.White)
        Me.ctrl_UserInsuranceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserServiceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserCareStateInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserPublicExpenseInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserSyahukuInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserJusyochiInfo.SetAllControlBackColor(Color.White)
        Me.tab_p1_kihonInfo.ForeColor = Color.Gray
        Me.tab_p2_kouhiInfo.ForeColor = Color.Gray
        Me.tab_p3_kaigoInfo.ForeColor = Color.Gray
        Me.tab_p4_serviceInfo.ForeColor = Color.Gray
        Me.tab_p5_syahukuInfo.ForeColor = Color.Gray
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Gray
        Me.btn_kakutei.Text = "確定"
        Me.btn_kakutei.Enabled = False
        Me.isKakutei = False
        Me.btn_Right.Enabled = True
        Me.btn_Left.Enabled = False
        Me.tlb_btn_Delete.Enabled = True
        Me.tlb_btn_Print.Enabled = True
        editting = False
        isNew = False

    End Sub

    ''' <summary>
    ''' 新規作成モードにする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInsertMode()
        ' Prepares a blank user. The key fields are editable, but all six sub-controls are
        ' disabled and only the basic tab caption is black. tab_Main_Selecting keeps the other
        ' tabs unreachable until 確定 succeeds. checkFlag false makes CheckData use the default
        ' required-field message for the insurer combo.
        Me.tlb_btn_Delete.Enabled = False
        Me.tlb_btn_Print.Enabled = False
        Me.btn_kakutei.Enabled = True
        Me.btn_kakutei.Text = "確定"
        Me.tab_Main.Enabled = True
        Me.tab_Main.SelectedIndex = 0
        Me.ied_HihokensyaNo.Enabled = True
        Me.icmb_HokensyaNo.Enabled = True

        Me.isKakutei = False
        Me.SetAllControlBackColor(Color.White)
        Me.ctrl_UserInsuranceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserServiceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserCareStateInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserPublicExpenseInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserSyahukuInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserJusyochiInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserInsuranceInfo.Enabled = False
        Me.ctrl_UserCareStateInfo.Enabled = False
        Me.ctrl_UserPublicExpenseInfo.Enabled = False
        Me.ctrl_UserServiceInfo.Enabled = False
        Me.ctrl_UserSyahukuInfo.Enabled = False
        Me.ctrl_UserJusyochiInfo.Enabled = False

        Me.tab_p1_kihonInfo.ForeColor = Color.Black

        Me.tab_p2_kouhiInfo.ForeColor = Color.Gray
        Me.tab_p3_kaigoInfo.ForeColor = Color.Gray
        Me.tab_p4_serviceInfo.ForeColor = Color.Gray
        Me.tab_p5_syahukuInfo.ForeColor = Color.Gray
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Gray

        Me.btn_Left.Enabled = True
        Me.ied_Name.Focus()

        editting = True
        checkFlag = False
        Me.isNew = True

    End Sub

    ''' <summary>
    ''' 更新モードにする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateMode()
        ' Opens a loaded user for editing. The insured number and insurer combo are locked because
        ' they identify the row to modify. 確定 is disabled, and checkFlag true makes CheckData
        ' report an empty insurer with N131. The insurance sub-control's enabled state is left to
        ' SetUserData.
        Me.tlb_btn_Delete.Enabled = False
        Me.tlb_btn_Print.Enabled = False

        Me.tab_Main.Enabled = True
        Me.btn_kakutei.Text = "確定"
        Me.btn_kakutei.Enabled = False

        Me.ied_HihokensyaNo.Enabled = False
        Me.icmb_HokensyaNo.Enabled = False

        Me.SetAllControlBackColor(Color.White)
        Me.ctrl_UserInsuranceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserServiceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserCareStateInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserPublicExpenseInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserSyahukuInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserJusyochiInfo.SetAllControlBackColor(Color.White)

        Me.ctrl_UserCareStateInfo.Enabled = True
        Me.ctrl_UserPublicExpenseInfo.Enabled = True
        Me.ctrl_UserServiceInfo.Enabled = True
        Me.ctrl_UserSyahukuInfo.Enabled = True
        Me.ctrl_UserJusyochiInfo.Enabled = True

        Me.tab_p1_kihonInfo.ForeColor = Color.Black

        Me.tab_p2_kouhiInfo.ForeColor = Color.Black
        Me.tab_p3_kaigoInfo.ForeColor = Color.Black
        Me.tab_p4_serviceInfo.ForeColor = Color.Black
        Me.tab_p5_syahukuInfo.ForeColor = Color.Black
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Black

        '保険後、最初にタブイベントが発生するのを防ぐ
        Me.tab_Main.SelectedIndex = 0
        Me.btn_Left.Enabled = True

        editting = True
        checkFlag = True
        isNew = False
    End Sub

    ''' <summary>
    ''' 確定モードにする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetKakuteiMode()
        ' Reached only from the 確定 branch after AssembleUser, so currentUser already holds the
        ' basic fields. It locks the key fields, opens all tabs and then, like SetUserData, loads
        ' currentUser into each sub-control and puts each into its own default mode.
        Me.tlb_btn_Delete.Enabled = False
        Me.tlb_btn_Print.Enabled = False

        Me.ied_HihokensyaNo.Enabled = False
        Me.icmb_HokensyaNo.Enabled = False

        Me.SetAllControlBackColor(Color.White)
        Me.ctrl_UserInsuranceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserServiceInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserCareStateInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserPublicExpenseInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserSyahukuInfo.SetAllControlBackColor(Color.White)
        Me.ctrl_UserJusyochiInfo.SetAllControlBackColor(Color.White)

        Me.ctrl_UserInsuranceInfo.Enabled = True
        Me.ctrl_UserCareStateInfo.Enabled = True
        Me.ctrl_UserPublicExpenseInfo.Enabled = True
        Me.ctrl_UserServiceInfo.Enabled = True
        Me.ctrl_UserSyahukuInfo.Enabled = True
        Me.ctrl_UserJusyochiInfo.Enabled = True

        Me.tab_p1_kihonInfo.ForeColor = Color.Black

        Me.tab_p2_kouhiInfo.ForeColor = Color.Black
        Me.tab_p3_kaigoInfo.ForeColor = Color.Black
        Me.tab_p4_serviceInfo.ForeColor = Color.Black
        Me.tab_p5_syahukuInfo.ForeColor = Color.Black
        Me.tab_p6_JusyochiInfo.ForeColor = Color.Black

        ' The life-insurance branch disables the whole insurance sub-control and the food and
        ' residence controls. Otherwise these are enabled and loaded. The other sections are
        ' loaded in both cases.
        If currentUser.IsLifeInsurance = True Then
            '介護保険の場合、保険情報タブ内はコントロールできない
            Me.ctrl_UserInsuranceInfo.Enabled = False
            '食住費タブ 全体のコントロールを無効化する
            Me.ctrl_UserServiceInfo.btn_Up4.Enabled = False
            Me.ctrl_UserServiceInfo.btn_Down4.Enabled = False
            Me.ctrl_UserServiceInfo.btn_Delete4.Enabled = False
            Me.ctrl_UserServiceInfo.grp_Futan.Enabled = False
            Me.ctrl_UserServiceInfo.spr_FutanList.Enabled = False
        Else
            Me.ctrl_UserInsuranceInfo.Enabled = True
            '食住費タブの全体を有効化する
            Me.ctrl_UserServiceInfo.btn_Up4.Enabled = True
            Me.ctrl_UserServiceInfo.btn_Down4.Enabled = True
            Me.ctrl_UserServiceInfo.btn_Delete4.Enabled = True
            Me.ctrl_UserServiceInfo.grp_Futan.Enabled = True
            Me.ctrl_UserServiceInfo.spr_FutanList.Enabled = True
            '保険情報スプレッドの更新を行う
            Me.ctrl_UserInsuranceInfo.SetUserInsurances(currentUser)
            Me.ctrl_UserServiceInfo.SetUserFoodResidenceCost(currentUser)
        End If

        '公費情報スプレッドの更新
        Me.ctrl_UserPublicExpenseInfo.SetUserPublicExpense(currentUser)
        '要介護情報スプレッドの更新
        Me.ctrl_UserCareStateInfo.SetUserCareState(currentUser)
        'サービス情報スプレッドの更新
        Me.ctrl_UserServiceInfo.SetUserService(currentUser)
        '社福軽減情報スプレッドの更新
        Me.ctrl_UserSyahukuInfo.SetUserSocialWelfareReduction(currentUser)
        '住所地特例情報スプレッドの更新
        Me.ctrl_UserJusyochiInfo.SetUserJusyochiInfo(currentUser)

        'コントローラを確定モードにする
        Me.ctrl_UserInsuranceInfo.SetKyufuritsu()
        ' These run only after every sub-control has received currentUser in the calls above.
        Me.ctrl_UserCareStateInfo.SetCareStateData()
        Me.ctrl_UserPublicExpenseInfo.SetPublicExpenseData()
        Me.ctrl_UserSyahukuInfo.SetClaimInsuranceData()
        Me.ctrl_UserJusyochiInfo.SetHokensyaNoData()

        'コントロールを非活性にする
        Me.ctrl_UserInsuranceInfo.SetDefaultMode()
        Me.ctrl_UserCareStateInfo.SetDefaultMode()
        Me.ctrl_UserPublicExpenseInfo.SetDefaultMode()
        Me.ctrl_UserServiceInfo.SetDefaultMode()
        Me.ctrl_UserSyahukuInfo.SetDefaultMode()
        Me.ctrl_UserJusyochiInfo.SetDefaultMode()

    End Sub
#End Region

#Region "利用者一覧スプレッドに値をセット"
    ''' <summary>
    ''' [利用者一覧]スプレッドに値をセットする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserList()

        ' Reloads every user from the controller and keeps the list in currentUsers, which the
        ' duplicate check in CheckData and the initial-letter tabs read. Columns are 0 name, 1
        ' insured number, 2 insurer number and 3 sequence number; GetSelectedUser, SetUserData,
        ' UpdateUserList and printing read columns 1 to 3 back.
        Dim dataController As New UserLedgerController()
        Dim userList As IList = dataController.GetUsers()
        Me.currentUsers = userList

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_RiyousyaList_Sheet1.Models.Data

        '行数として0をセットしないとセットの際に処理に時間がかかる
        model.RowCount = 0
        model.RowCount = userList.Count
        Dim userItem As User
        For j As Integer = 0 To userList.Count - 1
            userItem = CType(userList.Item(j), User)
            model.SetValue(j, 0, userItem.GetName())
            model.SetValue(j, 1, userItem.GetInsuredNo())
            model.SetValue(j, 2, userItem.GetInsuranceNo())
            model.SetValue(j, 3, userItem.GetSeqNo())
        Next

        ' With zero users, the right arrow, delete and print are disabled, so no path that reads
        ' the active row can start. Otherwise row 0 is selected. btn_Left is disabled in both
        ' cases.
        If model.RowCount > 0 Then
            Me.SelectUserRow(0)

            Me.btn_Right.Enabled = True
            Me.tlb_btn_Delete.Enabled = True
            Me.tlb_btn_Print.Enabled = True
        Else
            Me.btn_Right.Enabled = False
            Me.tlb_btn_Delete.Enabled = False
            Me.tlb_btn_Print.Enabled = False
        End If

        Me.btn_Left.Enabled = False

    End Sub

#End Region

#Region "右矢印ボタン押下時処理"

    ''' <summary>
    ''' 右矢印ボタン押下時イベント処理.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserData()

        ' Loads the full record for the active row by its insured and insurer numbers and copies
        ' it into the basic fields and every sub-control.
        Dim index As Integer = Me.spr_RiyousyaList_Sheet1.ActiveRowIndex
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_RiyousyaList_Sheet1.Models.Data

        Dim userInsuredNo As String = model.GetValue(index, 1).ToString()
        Dim userInsuranceNo As String = model.GetValue(index, 2).ToString()

        Try

            Dim controller As New UserLedgerController()

            Me.currentUser = controller.GetUser(userInsuredNo, userInsuranceNo)

            '利用者TO内の値を画面にセット
            Me.ied_Name.Text = Me.currentUser.GetName()
            Me.ied_Furigana.Text = Me.currentUser.GetHurigana()
            Me.rdo_Male.Checked = Me.currentUser.IsMan()
            ' Female is simply the opposite of IsMan, so exactly one of the two radio buttons ends
            ' up checked.
            Me.rdo_Female.Checked = Not Me.currentUser.IsMan()

            Me.idt_Birthday.Value = DateUtil.ToDate(Me.currentUser.GetBirthDay())

            Me.ied_HihokensyaNo.Text = Me.currentUser.GetInsuredNo()
            ' This matches the stored insurer number against the "00"-prefixed key from
            ' SetInsuranceData. If no entry matches, the selection is left empty.
            Me.icmb_HokensyaNo.SelectedIndex = -1
            For i As Integer = 0 To Me.icmb_HokensyaNo.Items.Count - 1

                If Me.icmb_HokensyaNo.Items(i).SubItems(1).Value.Equals(Me.currentUser.GetInsuranceNo()) Then

                    Me.icmb_HokensyaNo.SelectedIndex = i

                    Exit For
                End If
            Next

            If currentUser.IsLifeInsurance = True Then
                '介護保険の場合、保険情報タブ内はコントロールできない
                Me.ctrl_UserInsuranceInfo.Enabled = False

                '食住費タブ 全体のコントロールを無効化する
                Me.ctrl_UserServiceInfo.btn_Up4.Enabled = False
                Me.ctrl_UserServiceInfo.btn_Down4.Enabled = False
                Me.ctrl_UserServiceInfo.btn_Delete4.Enabled = False
                Me.ctrl_UserServiceInfo.grp_Futan.Enabled = False
                Me.ctrl_UserServiceInfo.spr_FutanList.Enabled = False
            Else
                Me.ctrl_UserInsuranceInfo.Enabled = True
                '食住費タブの全体を有効化する
                Me.ctrl_UserServiceInfo.btn_Up4.Enabled = True
                Me.ctrl_UserServiceInfo.btn_Down4.Enabled = True
                Me.ctrl_UserServiceInfo.btn_Delete4.Enabled = True
                Me.ctrl_UserServiceInfo.grp_Futan.Enabled = True
                Me.ctrl_UserServiceInfo.spr_FutanList.Enabled = True
                '保険情報スプレッドの更新を行う
                Me.ctrl_UserInsuranceInfo.SetUserInsurances(currentUser)
                Me.ctrl_UserServiceInfo.SetUserFoodResidenceCost(currentUser)
            End If

            '公費情報スプレッドの更新
            Me.ctrl_UserPublicExpenseInfo.SetUserPublicExpense(currentUser)
            '要介護情報スプレッドの更新
            Me.ctrl_UserCareStateInfo.SetUserCareState(currentUser)
            'サービス情報スプレッドの更新
            Me.ctrl_UserServiceInfo.SetUserService(currentUser)
            '社福軽減情報スプレッドの更新
            Me.ctrl_UserSyahukuInfo.SetUserSocialWelfareReduction(currentUser)
            '住所地特例情報スプレッドの更新
            Me.ctrl_UserJusyochiInfo.SetUserJusyochiInfo(currentUser)

            'コントローラを確定モードにする
            Me.ctrl_UserInsuranceInfo.SetKyufuritsu()
            Me.ctrl_UserCareStateInfo.SetCareStateData()
            Me.ctrl_UserPublicExpenseInfo.SetPublicExpenseData()
            Me.ctrl_UserSyahukuInfo.SetClaimInsuranceData()
            Me.ctrl_UserJusyochiInfo.SetHokensyaNoData()

            'コントロールを非活性にする
            Me.ctrl_UserInsuranceInfo.SetDefaultMode()
            Me.ctrl_UserCareStateInfo.SetDefaultMode()
            Me.ctrl_UserPublicExpenseInfo.SetDefaultMode()
            Me.ctrl_UserServiceInfo.SetDefaultMode()
            Me.ctrl_UserSyahukuInfo.SetDefaultMode()
            Me.ctrl_UserJusyochiInfo.SetDefaultMode()

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' SetUserList reloads the sheet and selects row 0. For a Nothing target (after a delete), row
    ''' 0 stays selected. Otherwise the row whose insured and insurer numbers both match is
    ''' selected. If no row matches, row 0 stays selected and the tabs are not changed.
    ''' </summary>
    Private Sub UpdateUserList(ByVal targetUser As User)
        'リストを更新する
        SetUserList()

        If targetUser Is Nothing Then
            Me.SelectUserRow(0)
            Me.tab_Users.SelectedIndex = 0
            Me.tab_List.SelectedIndex = 1
            Exit Sub
        End If

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_RiyousyaList_Sheet1.Models.Data


        Dim userInsuredNo As String
        Dim userInsuranceNo As String

        ' Both numbers must match because one insured number may appear under several insurers.
        ' The row index j comes from the full list just written, which is also what tab_Users
        ' index 0 shows.
        For j As Integer = 0 To model.RowCount - 1
            userInsuredNo = model.GetValue(j, 1).ToString()
            userInsuranceNo = model.GetValue(j, 2).ToString()
            If userInsuredNo.Equals(targetUser.GetInsuredNo) AndAlso _
                userInsuranceNo.Equals(targetUser.GetInsuranceNo) Then
                Me.SelectUserRow(j)
                ' If tab_Users was on a letter tab, this change raises
                ' tab_Users_SelectedIndexChanged, which rewrites the sheet from currentUsers.
                ' Because editting is still true during a save, that handler reselects the row of
                ' currentUser.
                Me.tab_Users.SelectedIndex = 0
                Me.tab_List.SelectedIndex = 1
                Exit Sub
            End If
        Next

    End Sub
#End Region

#Region "保険者選択コンボボックス"

    '''<summary>
    ''' 保険者情報を利用者情報入力部の保険者コンボボックスにセット.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInsuranceData()

        ' Fills the insurer combo. The visible text is the number, a colon and the name, and
        ' sub-item 1 holds the number prefixed with 00. That prefixed value is what SetUserData
        ' compares against the stored insurer number and what AssembleUser and CheckData read. For
        ' example, insurer 123456 shows as 123456:name with key 00123456.
        Dim dataController As New UserLedgerDataController()
        Dim insuranceList As IList = dataController.GetSingleInsurances()

        Me.icmb_HokensyaNo.Items.Clear()

        Dim insuranceItem As Insurance

        Dim str As String
        Dim listNo As Integer

        For i As Integer = 0 To insuranceList.Count - 1
            insuranceItem = CType(insuranceList.Item(i), Insurance)
            str = insuranceItem.GetInsuranceNo() & ":" & insuranceItem.GetInsuranceName()
            listNo = Me.icmb_HokensyaNo.Items.Add(str)
            Me.icmb_HokensyaNo.Items.Item(listNo).SubItems.Add("00" & insuranceItem.GetInsuranceNo())
        Next
        Me.icmb_HokensyaNo.SelectedIndex = -1

    End Sub



#End Region

#Region "共通処理"

    ''' <summary>
    ''' 対象行の数に応じてスプレッドの行を色づけるメソッド.
    ''' </summary>
    ''' <param name="rowIndex">色づけする行の開始行数</param>
    ''' <remarks></remarks>
    Private Sub SelectUserRow(ByVal rowIndex As Integer)
        ' Moves both the active row, which GetSelectedUser and SetUserData read, and the highlight
        ' to rowIndex; earlier selections are cleared first.
        Me.spr_RiyousyaList_Sheet1.ClearSelection()
        Me.spr_RiyousyaList_Sheet1.ActiveRowIndex = rowIndex
        spr_RiyousyaList_Sheet1.AddSelection(rowIndex, 0, 1, 2)
    End Sub

    ''' <summary>
    ''' 利用者情報入力部の内容をクリア.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearUserInfo()
        ' Male is the default gender after clearing. The address form and every sub-control are
        ' emptied too, so no data from the previous user survives into a new one.
        Me.ied_Name.Text = String.Empty
        Me.ied_Furigana.Text = String.Empty
        Me.idt_Birthday.Value = Nothing
        Me.rdo_Male.Checked = True
        Me.ied_HihokensyaNo.Text = String.Empty
        Me.icmb_HokensyaNo.SelectedIndex = -1
        addressForm.ClearAddress()
        Me.ctrl_UserInsuranceInfo.ClearUserInsuranceInfo()
        Me.ctrl_UserCareStateInfo.ClearUserCareStateInfo()
        Me.ctrl_UserPublicExpenseInfo.ClearUserPublicExpenseInfo()
        Me.ctrl_UserServiceInfo.ClearUserServiceInfo()
        ctrl_UserServiceInfo.ClearUserFoodResidenceCostInfo()
        Me.ctrl_UserSyahukuInfo.ClearUserSocialWelfareReductionInfo()
        Me.ctrl_UserJusyochiInfo.ClearUserJusyochiInfoInfo()
    End Sub

    ''' <summary>
    ''' Covers only the five basic input fields. CheckData calls it first so pink marks from an
    ''' earlier failed check disappear before new checks run.
    ''' </summary>
    Private Sub SetAllControlBackColor(ByVal newColor As Color)
        Me.ied_Name.BackColor = newColor
        Me.ied_Furigana.BackColor = newColor
        Me.idt_Birthday.BackColor = newColor
        Me.ied_HihokensyaNo.BackColor = newColor
        Me.icmb_HokensyaNo.BackColor = newColor
    End Sub


    ''' <summary>
    ''' 利用者情報TO内の各情報をセットするメソッド.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateNewUser()

        ' A fresh User replaces any previous one before the pane is cleared and switched to insert
        ' mode. The empty user is then handed to the six sub-controls so they edit this instance.
        currentUser = New User()
        ClearUserInfo()
        SetInsertMode()

        ctrl_UserInsuranceInfo.SetUserInsurances(currentUser)
        ctrl_UserCareStateInfo.SetUserCareState(currentUser)
        ctrl_UserPublicExpenseInfo.SetUserPublicExpense(currentUser)
        ctrl_UserServiceInfo.SetUserService(currentUser)
        ctrl_UserSyahukuInfo.SetUserSocialWelfareReduction(currentUser)
        ctrl_UserJusyochiInfo.SetUserJusyochiInfo(currentUser)

    End Sub

#End Region

#Region "ユーザー登録ボタン押下イベント"

    ''' <summary>
    ''' 「確定」ボタン押下時イベント処理.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_kakutei.Click

        Try
            ' The button's caption selects the action. With 確定, the basic fields are validated,
            ' the caption changes to クリア, the user is assembled and the other tabs open. With クリア,
            ' after confirming with C002, input restarts with a new blank user. If CheckData
            ' throws, the caption and isKakutei stay unchanged.
            If btn_kakutei.Text = "確定" Then
                CheckData()
                btn_kakutei.Text = "クリア"
                isKakutei = True
                AssembleUser()
                SetKakuteiMode()
            Else
                If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                    isKakutei = False
                    btn_kakutei.Text = "確定"
                    ' CreateNewUser runs SetInsertMode, which sets editting and isNew again and
                    ' resets the caption and isKakutei.
                    CreateNewUser()
                Else
                    Exit Sub
                End If
            End If

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' 利用者情報の変更を行う.
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Private Sub RegistUser()

        ' AssembleUser runs again here because fields may have changed since 確定.
        Dim dataController As New UserLedgerController()

        AssembleUser()

        '食住費の情報として、一定の範囲を超えた単価が設定されている場合、
        '公費が設定されている必要がある

        Dim list As IList = currentUser.GetUserSocialWelfareReductions()
        Dim startMonth As String
        Dim endMonth As String
        For j As Integer = 0 To list.Count - 1

            startMonth = (CType(list.Item(j), UserSocialWelfareReduction)).GetStartMonth()
            endMonth = (CType(list.Item(j), UserSocialWelfareReduction)).GetEndMonth()

            '2011年4月以降の場合
            If endMonth.CompareTo("201104") >= 0 Then
                ' For public expense law number 12 or 25 over the reduction's period, a missing
                ' No5 or No6 service form only produces the BSN067 warning, and saving continues.
                If currentUser.CheckUserPublicExpenses("12", startMonth, endMonth) OrElse _
                    currentUser.CheckUserPublicExpenses("25", startMonth, endMonth) Then

                    '公費が存在する場合
                    '利用者サービス情報の指定区分がI-5,I-6であるかを確認する
                    If currentUser.GetUserService.IsTargetForm(UserService.TargetForm.No5Form) = False AndAlso _
                        currentUser.GetUserService.IsTargetForm(UserService.TargetForm.No6Form) = False Then

                        'I-5,I-6が存在しない場合警告
                        MessageBoxViewer.ShowWarningDialog(New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN067")))
                    End If

                    ' Any rate other than 1000 aborts the save with BSN066 before the controller
                    ' is called. A rate of 500, for example, throws here and leaves isNew and the
                    ' list unchanged.
                    If CType(list.Item(j), UserSocialWelfareReduction).GetReductionRate.Equals(1000) = False Then
                        '単価の上限値は負担上限の1,000とする
                        Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN066"), New System.Exception)
                    End If

                End If
            End If
        Next

        ' isNew is cleared only after RegistUser returns, so if registration throws, the next save
        ' attempt registers again instead of modifying.
        If Me.isNew Then
            dataController.RegistUser(currentUser)
            Me.isNew = False
        Else
            dataController.ModifyUser(currentUser)
        End If

        'リストを更新する
        UpdateUserList(currentUser)

    End Sub

    ''' <summary>
    ''' Deletion is refused with W019 while the selected user has untransmitted data. Otherwise C061
    ''' is asked, and on Yes the user is removed by the keys and sequence number of the active row.
    ''' The sheet is then reloaded with row 0 selected.
    ''' </summary>
    Private Sub RemoveUser()

        Dim dataController As New UserLedgerController()

        Dim insuranceNo As String = String.Empty
        If dataController.HasUntransmission(GetSelectedUser(), insuranceNo) Then
            Dim args(1) As String
            args(0) = "利用者"
            args(1) = insuranceNo
            MessageBoxViewer.ShowDialog("W019", args)
            Exit Sub
        End If


        If MessageBoxViewer.ShowDialog("C061") = Windows.Forms.DialogResult.Yes Then
            dataController.RemoveUser(Me.GetSelectedUser())


            'リストを更新する
            UpdateUserList(Nothing)
        End If

    End Sub

#Region "各入力項目のチェック"
    ''' <summary>
    ''' 各入力項目のチェックを行う.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckData()

        ' Checks run in screen order, and the explicit ones below throw InvalidDataException
        ' carrying the field to focus. In the last step, = binds tighter than Not, so the
        ' condition reduces to any of the four service checkboxes being checked; with none
        ' checked, CheckServiceData is skipped.
        SetAllControlBackColor(Color.White)
        UIDataValidator.CheckRequire(Me.ied_Name)
        UIDataValidator.CheckRequire(Me.idt_Birthday)
        UIDataValidator.CheckEndRange2(Me.idt_Birthday, "19890108")
        UIDataValidator.CheckRequire(Me.ied_HihokensyaNo)
        UIDataValidator.CheckContainHalfSpace(Me.ied_HihokensyaNo)

        '被保険者番号の長さ確認
        If ied_HihokensyaNo.Text.Length.Equals(10) = False Then
            ied_HihokensyaNo.BackColor = Color.Pink
            Throw New InvalidDataException("W016", Me.ied_HihokensyaNo)
        End If
        ied_HihokensyaNo.BackColor = Color.White

        ied_HihokensyaNo.BackColor = Color.White
        Dim cha As Char
        For j As Integer = 0 To 9
            cha = Me.ied_HihokensyaNo.Text.ToCharArray()(j)
            If j = 0 AndAlso (Char.IsDigit(cha) = False AndAlso cha.Equals("H"c) = False) Then
                ied_HihokensyaNo.BackColor = Color.Pink
                Throw New InvalidDataException("N017", Me.ied_HihokensyaNo)
            ElseIf j <> 0 AndAlso Char.IsDigit(cha) = False Then
                ied_HihokensyaNo.BackColor = Color.Pink
                Throw New InvalidDataException("N135", Me.ied_HihokensyaNo)
            End If
        Next

        ' The same required check runs with message N131 in update mode and with the default
        ' message in insert mode.
        If checkFlag Then
            UIDataValidator.CheckRequire(Me.icmb_HokensyaNo, "N131")
        Else
            UIDataValidator.CheckRequire(Me.icmb_HokensyaNo)
        End If


        ' Only new users are checked for duplicates. The typed insured number and the selected
        ' combo key (prefixed with 00) are compared with every user loaded into currentUsers. For
        ' example, 0000000001 under key 00123456 is refused with N018 if that pair already exists.
        If isNew Then
            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_RiyousyaList_Sheet1.Models.Data
            Dim hihokensyaNo As String = Me.ied_HihokensyaNo.Text
            Dim insuranceNo As String = CStr(Me.icmb_HokensyaNo.SelectedItem.SubItems.Item(1).Value)

            Dim userItem As User
            Dim compHihokensyaNo As String
            Dim compInsuranceNo As String
            For i As Integer = 0 To Me.currentUsers.Count - 1


                userItem = CType(Me.currentUsers.Item(i), User)
                compHihokensyaNo = userItem.GetInsuredNo
                compInsuranceNo = userItem.GetInsuranceNo

                If hihokensyaNo.Equals(compHihokensyaNo) AndAlso _
                    insuranceNo.Equals(compInsuranceNo) Then
                    '既に登録されている被保険者、保険者であった場合
                    Me.ied_HihokensyaNo.BackColor = Color.Pink
                    Throw New InvalidDataException("N018", Me.ied_HihokensyaNo)
                End If
                Me.ied_HihokensyaNo.BackColor = Color.White
            Next

        End If

        '各入力項目のチェック
        If Not (Me.ctrl_UserServiceInfo.chk_KyufuKanrihyo.Checked OrElse _
                Me.ctrl_UserServiceInfo.chk_Yoshiki3.Checked OrElse _
                Me.ctrl_UserServiceInfo.chk_Yoshiki4.Checked OrElse _
                Me.ctrl_UserServiceInfo.chk_Yoshiki5.Checked) = False Then
            '対象届出書式のうち、専門的対象届出書式以外のものをチェックする場合

            '各入力項目のチェック
            Me.ctrl_UserServiceInfo.CheckServiceData()
        End If

    End Sub

    ''' <summary>
    ''' 公費情報に「生保単独」が存在するかのチェックを行い、
    ''' 存在しないのであればExceptionをスローする.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub HasPublicExpenseLifeProtection()
        ' Returns at the first public expense whose law number is 12. An empty list or no match
        ' throws N090 with no control attached.
        Dim list As IList = currentUser.GetUserPublicExpenses()
        For Each item As UserPublicExpense In list
            If item.GetPublicExpense.GetLawNo.Equals("12") Then
                '生保単独先である場合、そのまま終了
                Return
            End If
        Next

        '生保単独先でない場合、exception
        Throw New InvalidDataException("N090")

    End Sub

#End Region

    ''' <summary>
    ''' 各入力項目の変更状況を取得.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetUserEditting() As UserEditType

        ' The sections are tested in a fixed order and the first editing one wins. If both the
        ' public expense and care state sections are editing, UserPublicExpense is returned. The
        ' service sub-control reports as UserFoodResidenceCost.
        If Me.ctrl_UserInsuranceInfo.IsEditting() Then
            Return UserEditType.UserInsurance
        End If
        If Me.ctrl_UserPublicExpenseInfo.IsEditting() Then
            Return UserEditType.UserPublicExpense
        End If
        If Me.ctrl_UserCareStateInfo.IsEditting() Then
            Return UserEditType.UserCareState
        End If
        If Me.ctrl_UserServiceInfo.IsEditting() Then
            Return UserEditType.UserFoodResidenceCost
        End If
        If Me.ctrl_UserSyahukuInfo.IsEditting() Then
            Return UserEditType.UserSocialWelfareReduction
        End If
        If Me.ctrl_UserJusyochiInfo.IsEditting() Then
            Return UserEditType.UserJusyochiInfo
        End If

        Return UserEditType.UserUnmodified
    End Function

    ''' <summary>
    ''' 各入力項目の変更状況をメッセージボックスの内容で取得.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetUserEdittingName(ByVal editType As UserEditType) As String
        ' Turns the edit type into the section name inserted into message C024. Both
        ' UserUnmodified and any other value give an empty string.
        If editType = UserEditType.UserInsurance Then
            Return "保険情報"
        End If
        If editType = UserEditType.UserPublicExpense Then
            Return "公費情報"
        End If
        If editType = UserEditType.UserCareState Then
            Return "要介護情報"
        End If
        If editType = UserEditType.UserFoodResidenceCost Then
            Return "サービス情報"
        End If
        If editType = UserEditType.UserSocialWelfareReduction Then
            Return "社福軽減情報"
        End If
        If editType = UserEditType.UserJusyochiInfo Then
            Return "住所地特例情報"
        End If
        If editType = UserEditType.UserUnmodified Then
            Return String.Empty
        End If
        Return String.Empty
    End Function

    ''' <summary>
    ''' ユーザ情報を組み立てる.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function AssembleUser() As User

        ' Copies the basic fields and the assembled service data into currentUser and returns that
        ' same instance. It relies on CheckData having run first, because SelectedItem and the
        ' birthday's Value must not be Nothing. The insurer number stored is the 00-prefixed combo
        ' key.
        currentUser.SetInsuredNo(Me.ied_HihokensyaNo.Text)
        currentUser.SetInsuranceNo(CStr(Me.icmb_HokensyaNo.SelectedItem.SubItems.Item(1).Value))
        currentUser.SetName(Me.ied_Name.Text)
        currentUser.SetHurigana(Me.ied_Furigana.Text)

        currentUser.SetBirthDay(DateUtil.ToDominicalDate(Me.idt_Birthday.Value.Value))

        If Me.rdo_Male.Checked Then
            currentUser.SetGender(User.Gender.Man)
        Else
            currentUser.SetGender(User.Gender.Women)
        End If

        currentUser.SetHurigana(Me.ied_Furigana.Text)

        currentUser.SetUserService(Me.ctrl_UserServiceInfo.AssembleUserService())

        Return currentUser

    End Function

    ''' <summary>
    ''' Builds a key-only User from columns 1 to 3 of the active row. It is enough for
    ''' HasUntransmission and RemoveUser but is not the stored record.
    ''' </summary>
    Private Function GetSelectedUser() As User
        '選択行インデックス
        Dim index As Integer = Me.spr_RiyousyaList_Sheet1.ActiveRowIndex
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_RiyousyaList_Sheet1.Models.Data

        Dim userInsuredNo As String = model.GetValue(index, 1).ToString()
        Dim userInsuranceNo As String = model.GetValue(index, 2).ToString()
        Dim seqNo As Integer = CInt(model.GetValue(index, 3))


        Dim selectedUser As New User
        selectedUser.SetInsuredNo(userInsuredNo)
        selectedUser.SetInsuranceNo(userInsuranceNo)
        selectedUser.SetSeqNo(seqNo)

        Return selectedUser
    End Function

#Region "IMenuClosingHandlerのメソッド実装"

    ''' <summary>
    ''' 戻ります.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        ' Confirmation is asked only while editing or creating; answering No keeps the control
        ' open. Observers are notified before Dispose, because the control is unusable afterwards.
        If Me.editting OrElse Me.isNew Then
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                Me.observable.NotifyMenu()
                Me.Dispose()
            End If
        Else
            Me.observable.NotifyMenu()
            Me.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' システム終了メニューから呼ばれる処理を実装.
    ''' </summary>
    ''' <param name="e">終了キャンセルイベント</param>
    ''' <remarks></remarks>
    Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle

        ' Only while editing, and not when the close comes from Application.Exit, C004 is asked;
        ' No sets Cancel to stop the close. SetInsertMode also sets editting, so unsaved new users
        ' are covered too.
        If Me.editting Then
            Dim buttonName As System.Windows.Forms.DialogResult
            If e.CloseReason <> CloseReason.ApplicationExitCall Then
                buttonName = MessageBoxViewer.ShowDialog("C004")
                If buttonName = System.Windows.Forms.DialogResult.No Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If

        End If

    End Sub

#End Region


#Region "タブコントロールの制御"

    ''' <summary>
    ''' While a new user has not yet passed 確定, every tab change is cancelled, keeping the user on
    ''' the basic tab. Once isKakutei is true, or for an existing user, any tab may be chosen.
    ''' </summary>
    Private Sub tab_Main_Selecting(ByVal sender As Object, ByVal e As GrapeCity.Win.Containers.TabControlCancelEventArgs) Handles tab_Main.Selecting
        If eventCtl = False Then Exit Sub
        If isNew AndAlso isKakutei = False Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the guide page that matches the newly selected tab_Main tab.
    ''' </summary>
    Private Sub tab_Main_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tab_Main.SelectedIndexChanged
        If eventCtl = False Then Exit Sub
        Me.SetGuide()
    End Sub

#End Region

#Region "利用者シートのタブコントロールの制御"
    ''' <summary>
    ''' Index 0 shows every loaded user in load order. Other indexes show the subset chosen by
    ''' GetUsersEdit, ordered by its sort keys.
    ''' </summary>
    Private Sub tab_Users_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tab_Users.SelectedIndexChanged
        If eventCtl = False Then Exit Sub
        If tab_Users.SelectedIndex = 0 Then
            Me.SetSelectedUserList(New ArrayList(currentUsers))
        Else
            Me.SetSelectedUserList(New ArrayList(Me.GetUsersEdit.Values))
        End If
    End Sub

    ''' <summary>
    ''' Groups users by the first character of their reading: half-width katakana rows go to tabs 1
    ''' to 10, and an empty reading (replaced by Z) or any other character goes to tab 11. A reading
    ''' starting with ｶﾞ starts with ｶ, so it lands on tab 2. Keys are the reading padded to 24
    ''' characters followed by the two numbers, so the SortedList orders users by reading.
    ''' </summary>
    Private Function GetUsersEdit() As SortedList
        Dim list As New SortedList
        Dim item As User
        Dim itemHurigana As String
        Dim itemList As String
        For i As Integer = 0 To currentUsers.Count - 1
            item = CType(currentUsers.Item(i), User)
            itemHurigana = "Z"
            If item.GetHurigana.Equals(String.Empty) = False Then
                itemHurigana = item.GetHurigana.Substring(0, 1)
            End If
            itemList = item.GetHurigana.PadRight(24) & item.GetInsuredNo & item.GetInsuranceNo
            Select Case itemHurigana
                Case "ｱ", "ｲ", "ｳ", "ｴ", "ｵ"
                    'ア、イ、ウ、エ、オ
                    If Me.tab_Users.SelectedIndex = 1 Then
                        list.Add(itemList, item)
                    End If
                Case "ｶ", "ｷ", "ｸ", "ｹ", "ｺ"
                    'カ、キ、ク、ケ、コ
                    If Me.tab_Users.SelectedIndex = 2 Then
                        list.Add(itemList, item)
                    End If
                Case "ｻ", "ｼ", "ｽ", "ｾ", "ｿ"
                    'サ、シ、ス、セ、ソ
                    If Me.tab_Users.SelectedIndex = 3 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾀ", "ﾁ", "ﾂ", "ﾃ", "ﾄ"
                    'タ、チ、ツ、テ、ト
                    If Me.tab_Users.SelectedIndex = 4 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾅ", "ﾆ", "ﾇ", "ﾈ", "ﾉ"
                    'ナ、ニ、ヌ、ネ、ノ
                    If Me.tab_Users.SelectedIndex = 5 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾊ", "ﾋ", "ﾌ", "ﾍ", "ﾎ"
                    'ハ、ヒ、フ、ヘ、ホ
                    If Me.tab_Users.SelectedIndex = 6 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾏ", "ﾐ", "ﾑ", "ﾒ", "ﾓ"
                    'マ、ミ、ム、メ、モ
                    If Me.tab_Users.SelectedIndex = 7 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾔ", "ﾕ", "ﾖ"
                    'ヤ、ユ、ヨ
                    If Me.tab_Users.SelectedIndex = 8 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾗ", "ﾘ", "ﾙ", "ﾚ", "ﾛ"
                    'ラ、リ、ル、レ、ロ
                    If Me.tab_Users.SelectedIndex = 9 Then
                        list.Add(itemList, item)
                    End If
                Case "ﾜ", "ｦ", "ﾝ"
                    'ワ、ヲ、ン
                    If Me.tab_Users.SelectedIndex = 10 Then
                        list.Add(itemList, item)
                    End If
                Case Else
                    'その他
                    If Me.tab_Users.SelectedIndex = 11 Then
                        list.Add(itemList, item)

                    End If
            End Select
        Next
        Return list
    End Function

    ''' <summary>
    ''' Writes the same four columns as SetUserList. While editing, the row of currentUser is
    ''' highlighted if it appears in this subset; when not editing, row 0 is selected. Button states
    ''' follow the row count, and delete and print are then forced off while editing or creating.
    ''' </summary>
    Private Sub SetSelectedUserList(ByVal users As IList)
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_RiyousyaList_Sheet1.Models.Data

        '行数として0をセットしないとセットの際に処理に時間がかかる
        model.RowCount = 0
        model.RowCount = users.Count
        Dim userItem As User
        For j As Integer = 0 To users.Count - 1
            userItem = CType(users(j), User)

            model.SetValue(j, 0, userItem.GetName)

            model.SetValue(j, 1, userItem.GetInsuredNo)
            model.SetValue(j, 2, userItem.GetInsuranceNo)
            model.SetValue(j, 3, userItem.GetSeqNo)
            '選択済みの利用者を保持する
            If editting Then
                If currentUser.GetInsuredNo.Equals(userItem.GetInsuredNo) AndAlso _
                    currentUser.GetInsuranceNo.Equals(userItem.GetInsuranceNo) Then
                    Me.SelectUserRow(j)
                End If
            End If

        Next

        If model.RowCount > 0 Then
            If editting = False Then Me.SelectUserRow(0)
            Me.btn_Right.Enabled = True
            Me.tlb_btn_Delete.Enabled = True
            Me.tlb_btn_Print.Enabled = True
        Else
            Me.btn_Right.Enabled = False
            Me.tlb_btn_Delete.Enabled = False
            Me.tlb_btn_Print.Enabled = False
        End If

        If editting OrElse isNew Then
            Me.tlb_btn_Delete.Enabled = False
            Me.tlb_btn_Print.Enabled = False
        End If
    End Sub
#End Region

    ''' <summary>
    ''' When focus leaves the name field, the entered text is passed to
    ''' UIDataValidator.CheckUnicodeCharacterInclude.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_Name.Leave
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub
End Class
End Namespace
