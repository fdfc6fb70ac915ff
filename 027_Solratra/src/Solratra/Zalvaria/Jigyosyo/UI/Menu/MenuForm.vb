' Hosts the main menu: a login-office combo box, menu buttons, and a web browser pane that shows
' either a normal or a limited HTML menu page. InitializeApplication runs at start-up. It
' reconciles the stored version, offers a database update or a periodic optimization, and then
' fills the office list and sets which buttons are usable. ConvertMDB and OptimizeMDB run their
' work on a background thread while the UI thread blocks on Join, and the results come back
' through shared fields. Each button or menu item opens a modal sub-menu, hosts a screen control
' inside this form, or launches an external program. After that, the buttons are locked and
' currentFormID records the active screen. UpdateMenu, the IUIObserver entry point also used when
' the launched program exits, unlocks everything, shows the browser again and resets
' currentFormID.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.Master
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Business.Converter

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class MenuForm
    Inherits System.Windows.Forms.Form
    Implements IUIObserver

#Region "プロパティ"
    ''' <summary>
    ''' Written by Convert on the worker thread and read by ConvertMDB only after Join, so the UI
    ''' thread never reads it while the conversion is still running.
    ''' </summary>
    Private lastConvertResult As ConvertResult = ConvertResult.Sucess
    ''' <summary>
    ''' Set by Optimize on the worker thread when the optimization throws. OptimizeMDB reads it
    ''' after Join to choose between the success message and the error dialog.
    ''' </summary>
    Private optimizeError As Exception = Nothing
    Private SelectedBtnBackColor As Color = Color.FromArgb(CType(255, Byte), CType(199, Byte), CType(60, Byte))
    ''' <summary>
    ''' Records which screen or sub-menu is active. SetLoginOfficesData rebuilds the office list
    ''' only while this is None or Ledger, and UpdateMenu resets it to None.
    ''' </summary>
    Private currentFormID As FormID = FormID.None

    ''' <summary>
    ''' Win32 INI-file imports. This one uses Auto, so strings are marshalled for the platform,
    ''' while the next Declare uses the VB default, ANSI.
    ''' </summary>
    Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" _
    Alias "GetPrivateProfileString" (ByVal lpAppName As String, _
    ByVal lpKeyName As String, _
    ByVal lpDefault As String, _
    ByVal lpReturnedString As System.Text.StringBuilder, _
    ByVal nSize As Integer, _
    ByVal lpFileName As String) As Integer
    Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" _
        (ByVal lpAppName As String, _
        ByVal lpKeyName As String, _
        ByVal lpString As String, _
        ByVal lpFileName As String) As Integer
#End Region

#Region "公開メソッド"
    ''' <summary>
    ''' 表示メニューを更新します。
    ''' </summary>
    Public Sub UpdateMenu() Implements IUIObserver.UpdateMenu
        ' Runs while currentFormID still holds the screen being left, so the office list is
        ' rebuilt only when that screen was None or Ledger. The reset to None comes after this
        ' call.
        SetLoginOfficesData()
        SetUsableButton()
        WebBrowser.Show()
        currentFormID = FormID.None
        ' Re-chooses the normal or limited HTML page from the stored limit flags. It runs after
        ' SetUsableButton, which may already have navigated, so its choice is the one that stays.
        ChangeHtml()
    End Sub

    Public Sub UpdateControlBox(ByVal enable As Boolean) Implements IUIObserver.UpdateControlBox
        ' Hiding the close box and disabling the support menu item stops the user from closing the
        ' form or opening support while another part of the program holds control.
        Me.ControlBox = enable
        Me.mnu_Suport.Enabled = enable
    End Sub

    ''' <summary>
    ''' ログイン事業所の表示を更新する
    ''' </summary>
    Public Sub UpdateLoginOffice() Implements IUIObserver.UpdateLoginOffice
        UpdateTitle()
    End Sub

    ''' <summary>
    ''' MDBの変換処理
    ''' </summary>
    Public Sub ConvertMDB()
        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()
        ' Nothing to do once the conversion has been recorded as done. A read-only old-version
        ' database also skips conversion, because the conversion could not write to it.
        If appInfo.IsConverted() Then
            Return
        End If
        If appInfo.IsInstalledZalvariaVer31() AndAlso IsReadOnly(appInfo.GetZalvariaVer31MdbFilePath()) Then
            Return
        End If

        Me.ControlBox = False
        Dim convertDialog As ConvertForm
        ' Convert runs on a separate thread so the progress dialog can be created and shown first.
        ' ControlBox is cleared beforehand so the form cannot be closed meanwhile.
        Dim convertThread As New Threading.Thread(AddressOf Me.Convert)

        convertThread.Priority = Threading.ThreadPriority.BelowNormal
        convertThread.Start()

        convertDialog = New ConvertForm()
        convertDialog.Show()
        ' A single DoEvents lets the dialog paint before Join blocks the UI thread until Convert
        ' returns.
        Application.DoEvents()

        convertThread.Join()
        convertDialog.Close()
        Me.ControlBox = True

        ' Only these four results show a message. A successful conversion ends the application
        ' right after its message, so SetUsableButton below runs only for the other outcomes.
        Select Case lastConvertResult
            Case ConvertResult.Sucess
                MessageBoxViewer.ShowDialog("I005")
                Application.Exit()
            Case ConvertResult.NonFile
                MessageBoxViewer.ShowDialog("I010")
            Case ConvertResult.NonData
                MessageBoxViewer.ShowDialog("I011")
            Case ConvertResult.Failer
                MessageBoxViewer.ShowDialog("E003")
        End Select
        SetUsableButton()
    End Sub

    ''' <summary>
    ''' 初期化処理
    ''' </summary>
    Public Sub InitializeApplication()
        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()
        Dim beforeVersion As String = appInfo.GetZalvariaIniVersion()
        Dim currentVersion As String = appInfo.GetZalvariaVersion()

        ' Versions are compared part by part as numbers, so "3.10" counts as newer than "3.9". When the stored
        ' version is newer than the running one, the stored value is written back and used.
        If CompareVersion(beforeVersion, currentVersion) > 0 Then
            'ダウングレードされて旧バージョンを起動した場合
            appInfo.SetZalvariaVersion(beforeVersion)
            currentVersion = appInfo.GetZalvariaVersion()
        End If

        ' When the controller reports an updatable database, the update dialog is offered.
        ' Otherwise the periodic optimization check runs instead, so a single start-up never does
        ' both.
        Dim controller As New MenuController
        If (controller.CanUpdateMDB()) Then
            '新簡易以前のMDBを所持している場合
            'MDB更新処理

            Me.ControlBox = False

            Dim updateForm As New MDBUpdateForm
            ' The second argument is True here and False in the Tools-menu handler, which lets the
            ' dialog tell a start-up update from one the user asked for.
            updateForm.ShowDialog(Me, True) 'フォームロードより先に実行する

            ' After an update the old login no longer holds. The controller, the stored last-login
            ' number, the title and the combo selection are all cleared before the menu is
            ' rebuilt.
            If updateForm.hasMDBUpdate Then
                'ログイン情報の破棄
                controller.SetLoginOffice(String.Empty)
                ApplicationInfo.GetInstance().SetLastLoginNo(String.Empty)
                UpdateTitle()
                ' Setting the index to -1 leaves SelectedItem as Nothing, which
                ' icmb_LoginOffice_SelectedIndexChanged ignores, so clearing the selection does
                ' not log an office back in.
                icmb_LoginOffice.SelectedIndex = -1
                ChangeHtml()
                UpdateMenu()
            End If
            Me.ControlBox = True
        Else
            '最適化
            OptimizeMDB()
            ChangeHtml()
        End If

        'メニュー初期設定
        UpdateTitle()
        ' These run on every start-up path, so the title, office list and buttons match the login
        ' state whichever branch ran above.
        SetLoginOfficesData()
        SetUsableButton()

        'トライアル制限を表示
        checkTimeLimit(Nothing)

    End Sub
#End Region

#Region "画面初期設定"
    ''' <summary>
    ''' 最適化を実行する
    ''' </summary>
    Private Sub OptimizeMDB()
        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()

        '最適化
        Dim latestOptimizationDate As String = appInfo.GetLastOptimizationDate()
        ' On the first run no date is stored yet. Today's date is saved, so the next check counts
        ' a month from now instead of prompting at once.
        If latestOptimizationDate.Equals(String.Empty) Then
            appInfo.SetLastOptimizationDate(DateUtil.ToDominicalDate(DateTime.Now))
        Else
            Dim latestOptimizationDateValue As DateTime = DateUtil.ToDate(latestOptimizationDate)
            Dim todayValue As DateTime = DateTime.Today

            ' Prompts only when the stored date lies strictly before today minus one month. A date
            ' 40 days back prompts, a date 20 days back does not, and a date exactly one month
            ' back gives CompareTo 0, so there is no prompt.
            If todayValue.AddMonths(-1).CompareTo(latestOptimizationDateValue) > 0 Then
                If MessageBoxViewer.ShowDialog("C005") = Windows.Forms.DialogResult.Yes Then
                    Me.ControlBox = False

                    ' Same pattern as ConvertMDB: a below-normal-priority worker, a non-modal
                    ' progress dialog painted once, then Join.
                    Dim optimizeThread As New Threading.Thread(AddressOf Me.Optimize)

                    optimizeThread.Priority = Threading.ThreadPriority.BelowNormal
                    optimizeThread.Start()

                    Dim tuningDialog As New TuningForm()
                    tuningDialog.Show()
                    Application.DoEvents()

                    optimizeThread.Join()
                    tuningDialog.Close()
                    Me.ControlBox = True

                    If optimizeError Is Nothing Then
                        MessageBoxViewer.ShowDialog("I014")
                    Else
                        MessageBoxViewer.ShowErrorDialog(optimizeError)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub MenuForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetHtml(False)
    End Sub

    ''' <summary>
    ''' GetHtmlDirectory is joined to the file name with no separator, so it must already end with
    ''' one for the path to resolve.
    ''' </summary>
    Private Sub SetHtml(ByVal isLimit As Boolean)
        If isLimit Then
            WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "LimitedMenu.html")
        Else
            WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Menu.html")
        End If
    End Sub

    ''' <summary>
    ''' MDBの読み取り専用属性が設定されているかを判定します。
    ''' </summary>
    Private Function IsReadOnly(ByVal mdbFilePath As String) As Boolean
        ' GetAttributes throws when the path does not exist, so callers must pass a database file
        ' that is there. The mask test is True only when the ReadOnly bit is set.
        Dim atr As System.IO.FileAttributes = System.IO.File.GetAttributes(mdbFilePath)
        IsReadOnly = ((atr And System.IO.FileAttributes.ReadOnly) = System.IO.FileAttributes.ReadOnly)
    End Function

#End Region

#Region "ログイン事業所選択コンボボックス"
    Private Sub icmb_LoginOffice_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_LoginOffice.SelectedIndexChanged
        ' A selection cleared to -1, or an emptied list, arrives here with no item and is ignored.
        If icmb_LoginOffice.SelectedItem Is Nothing Then
            Return
        End If

        ' SubItems(1) holds the Office object that SetLoginOfficesData adds after the
        ' office-number text, so both methods must keep that layout.
        Dim selectedOffice As Office = icmb_LoginOffice.SelectedItem.SubItems(1).Value

        Dim officeNo As String = selectedOffice.GetOfficeNo()
        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()
        ' The choice is saved as the last login number and pushed to the controller. UpdateTitle
        ' later logs in again from that saved number.
        appInfo.SetLastLoginNo(officeNo)

        Dim menuCtrl As New MenuController
        menuCtrl.SetLoginOffice(officeNo)

        UpdateTitle()
        SetUsableButton()
    End Sub

#End Region

#Region "サブメニュー遷移処理"

    Private Sub btn_SeikyuMeisai_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SeikyuMeisai.Click
        Dim controller As New MenuController
        Try
            ' The message argument is the trial date from GetTsdYmd, formatted as a Japanese date.
            ' The Select below repeats checkTimeLimit with this button as the focus target.
            Dim msg() As String = {DateUtil.ToJapaneseDate(controller.GetTsdYmd())}
            '試用期間を確認
            Select Case controller.DoTimeLimitCheck()
                ' Result 0 and any positive result show different notices, and -2 shows the trial
                ' caution form. Other negative values show nothing and fall through to opening the
                ' screen.
                Case 0
                    ' Focus is cleared before each dialog and handed back to the button only when
                    ' the dialog ends with the expected result.
                    Me.ActiveControl = Nothing
                    If MessageBoxViewer.ShowDialog("I019", msg) = Windows.Forms.DialogResult.OK Then
                        Me.ActiveControl = btn_SeikyuMeisai
                    End If
                Case 1 To Integer.MaxValue
                    Me.ActiveControl = Nothing
                    If MessageBoxViewer.ShowDialog("I020", msg) = Windows.Forms.DialogResult.OK Then
                        Me.ActiveControl = btn_SeikyuMeisai
                    End If
                Case -2
                    Me.ActiveControl = Nothing
                    If trialCautionForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                        Me.ActiveControl = btn_SeikyuMeisai
                    End If
            End Select

            ' Without a registered service master the invoice screen is not opened. The button
            ' stays enabled and the active screen stays unchanged.
            If (Not controller.IsRegisteredServiceMaster()) Then
                'サービスマスタがない場合　警告を出力して終了する
                MessageBoxViewer.ShowDialog("W049")
                Return
            End If
            Me.Cursor = Cursors.WaitCursor
            ' The screen is hosted as a child control of this form and is passed the form itself.
            ' The browser pane is hidden so the hosted control is what the user sees.
            Me.Controls.Add(New UI.Invoice.ScreenControl(Me))
            Me.Cursor = Cursors.Default

            btn_SeikyuMeisai.BackColor = SelectedBtnBackColor
            ' Every navigation control is locked and the chosen button keeps the highlight colour
            ' until SetUsableButton restores white and re-enables them.
            Me.SetAllButtonEnabledFalse()

            currentFormID = FormID.Invoice
            WebBrowser.Hide()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
        End Try
    End Sub

    Private Sub btn_KyufuKanri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KyufuKanri.Click
        Dim controller As New MenuController
        Try
            'トライアル制限を確認
            checkTimeLimit(btn_KyufuKanri)

            Dim benefitMenu As New BenefitMenuForm()
            Me.ActiveControl = Nothing

            ' Any result other than Cancel means the user went on into a benefit screen. Cancel
            ' only hands focus back to the button and leaves the menu usable.
            If benefitMenu.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
                btn_KyufuKanri.BackColor = SelectedBtnBackColor
                Me.SetAllButtonEnabledFalse()
                Me.currentFormID = FormID.Benefit
                WebBrowser.Hide()
            Else
                Me.ActiveControl = btn_KyufuKanri
            End If
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
        End Try
    End Sub

    Private Sub btn_Saishinsa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Saishinsa.Click
        Dim controller As New MenuController
        Try
            'トライアル制限を確認
            checkTimeLimit(btn_Saishinsa)

            Me.Cursor = Cursors.WaitCursor
            Me.Controls.Add(New UI.Reexamination.SaishinsaControl(Me))
            Me.Cursor = Cursors.Default

            btn_Saishinsa.BackColor = SelectedBtnBackColor
            Me.SetAllButtonEnabledFalse()

            currentFormID = FormID.Reexamination
            WebBrowser.Hide()
        Catch ex As InvalidDataException
            Me.Cursor = Cursors.Default
            MessageBoxViewer.ShowDialog(ex.GetCode)
        End Try
    End Sub

    Private Sub btn_SoshinJyunbi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SoshinJyunbi.Click
        Dim controller As New MenuController
        Try
            'トライアル制限を確認
            Me.checkTimeLimit(btn_SoshinJyunbi)

            Me.Cursor = Cursors.WaitCursor
            Dim prepareControl As UI.Sender.SenderPrepareControl = Nothing
            ' Construction and insertion get their own handler because any exception there, not
            ' only InvalidDataException, must be logged and leave the menu unlocked.
            Try
                prepareControl = New UI.Sender.SenderPrepareControl(Me)
                Me.Controls.Add(prepareControl)
            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                MessageBoxViewer.ShowErrorDialog(ex)
                Me.Cursor = Cursors.Default
                ' If the control was added before the failure, it is removed again so no
                ' half-built screen stays hosted. currentFormID returns to None.
                If prepareControl IsNot Nothing AndAlso Me.Controls.Contains(prepareControl) Then
                    Me.Controls.Remove(prepareControl)
                End If
                currentFormID = FormID.None
                Return
            End Try
            Me.Cursor = Cursors.Default

            btn_SoshinJyunbi.BackColor = SelectedBtnBackColor
            Me.SetAllButtonEnabledFalse()

            currentFormID = FormID.PreSender
            WebBrowser.Hide()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
        End Try
    End Sub

    Private Sub btn_Denso_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Denso.Click
        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()
        ' Buttons are locked before the program starts. They are unlocked when its Exited event
        ' reaches UpdateMenu, or at once if the launch fails.
        If (appInfo.IsInstalledDenso()) Then
            btn_Denso.BackColor = SelectedBtnBackColor
            Me.SetAllButtonEnabledFalse()
            currentFormID = FormID.Denso
            ExecuteDenso(appInfo.GetDensoAppFilePath)
        Else
            MessageBoxViewer.ShowDialog("N024")
            Return
        End If
    End Sub

    Private Sub btn_ShinsaKekka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ShinsaKekka.Click
        Dim controller As New MenuController
        Try
            'トライアル制限を確認
            checkTimeLimit(btn_ShinsaKekka)

            Me.Cursor = Cursors.WaitCursor
            Me.Controls.Add(New UI.ExaminationOutcomePrint.ExaminationOutcomePrintControl(Me))
            Me.Cursor = Cursors.Default

            btn_ShinsaKekka.BackColor = SelectedBtnBackColor
            Me.SetAllButtonEnabledFalse()

            currentFormID = FormID.Print
            WebBrowser.Hide()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
        End Try
    End Sub

    Private Sub btn_Master_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Master.Click
        Dim controller As New MenuController
        Try
            'トライアル制限を確認
            checkTimeLimit(btn_Master)

            Dim masterMenu As New MasterMenuForm()
            If masterMenu.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
                btn_Master.BackColor = SelectedBtnBackColor
                Me.SetAllButtonEnabledFalse()
                Me.currentFormID = FormID.Master
                WebBrowser.Hide()
            End If
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
        End Try
    End Sub

    Private Sub btn_Daicho_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Daicho.Click
        Dim daichoMenu As New DaichoMenuForm()

        ' This handler has no trial check and catches no exceptions. A Cancel result leaves the
        ' menu as it was.
        If daichoMenu.ShowDialog(Me) <> Windows.Forms.DialogResult.Cancel Then
            btn_Daicho.BackColor = SelectedBtnBackColor
            Me.SetAllButtonEnabledFalse()
            Me.currentFormID = FormID.Ledger
            WebBrowser.Hide()
        End If
    End Sub
#End Region

#Region "メニュー処理"

    Private Sub mnu_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Version.Click
        Dim versionDialog As New VersionForm
        versionDialog.ShowDialog(Me)
    End Sub

    Private Sub mnu_ChangePassWord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ChangePassWord.Click
        Dim passWordDialog As New ChangePassWordForm
        passWordDialog.ShowDialog(Me)
    End Sub

    Private Sub mnu_ChangeUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_ChangeUser.Click
        Me.Cursor = Cursors.WaitCursor
        Dim selectDialog As SelectJigyosyoForm = New SelectJigyosyoForm()
        ' The title, office list and buttons are refreshed only when the selection dialog returns
        ' OK.
        If selectDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            UpdateTitle()
            SetLoginOfficesData()
            SetUsableButton()
        End If
    End Sub

    Private Sub mnu_Kouhi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Kouhi.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Controls.Add(New UI.Master.PublicExpenseMasterControl(Me))
        ' Moves focus forward from the combo box to the next tab stop, searching nested controls
        ' and wrapping around, so focus leaves the control that is about to be disabled.
        Me.SelectNextControl(icmb_LoginOffice, True, True, True, True)
        Me.Cursor = Cursors.Default
        Me.SetAllButtonEnabledFalse()
        currentFormID = FormID.Master
        WebBrowser.Hide()
    End Sub

    Private Sub mnu_Joseihi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Joseihi.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Controls.Add(New UI.Promotion.JoseihiControl(Me))
        Me.SelectNextControl(icmb_LoginOffice, True, True, True, True)
        Me.Cursor = Cursors.Default
        Me.SetAllButtonEnabledFalse()
        currentFormID = FormID.Joseihi
        WebBrowser.Hide()
    End Sub

    Private Sub mnu_CarePlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_CarePlan.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Controls.Add(New UI.CarePlan.CarePlanControl(Me))
        Me.Cursor = Cursors.Default
        Me.SelectNextControl(icmb_LoginOffice, True, True, True, True)
        Me.SetAllButtonEnabledFalse()
        currentFormID = FormID.CarePlan
        WebBrowser.Hide()
    End Sub

    Private Sub mnu_Term_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Term.Click
        Me.Close()
    End Sub

    Private Sub mnu_Suport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Suport.Click
        Me.Cursor = Cursors.WaitCursor
        Dim supportDialog As SupportForm = New SupportForm()
        supportDialog.ShowDialog(Me)
    End Sub

    Private Sub mnu_FileMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_FileMerge.Click
        Dim fileMerge As New UI.Sender.SenderFileMergeForm
        fileMerge.ShowDialog()
    End Sub

    Private Sub mnu_BackUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_BackUp.Click
        Me.Cursor = Cursors.WaitCursor
        Dim backupForm As New UI.Maintenance.BackupRestoreForm()
        backupForm.ShowBackupDialog(Me)
    End Sub

    Private Sub mnu_Restore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_Restore.Click
        Me.Cursor = Cursors.WaitCursor
        Dim restoreForm As New UI.Maintenance.BackupRestoreForm()
        restoreForm.ShowRestoreDialog(Me)
    End Sub

    Private Sub mnu_MDBUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_MDBUpdate.Click
        Dim updateForm As New MDBUpdateForm
        ' False marks this as a user-requested update, unlike the True passed at start-up.
        updateForm.ShowDialog(Me, False)

        'MDB更新が実行された場合
        If updateForm.hasMDBUpdate Then
            Dim controller As New MenuController
            'ログイン情報の破棄
            controller.SetLoginOffice(String.Empty)
            ApplicationInfo.GetInstance().SetLastLoginNo(String.Empty)
            UpdateTitle()
            icmb_LoginOffice.SelectedIndex = -1
            ' UpdateMenu also calls ChangeHtml, so unlike the start-up path there is no separate
            ' ChangeHtml call here.
            UpdateMenu()
        End If
    End Sub

#End Region

#Region "変換"
    ''' <summary>
    ''' Runs on the worker thread started by ConvertMDB. Its only output is the lastConvertResult
    ''' field.
    ''' </summary>
    Private Sub Convert()
        Dim menus As New MenuController
        lastConvertResult = menus.ConvertMDB()
    End Sub
#End Region

#Region "最適化"
    Private Sub Optimize()
        ' Catching every exception keeps a failure from escaping the worker thread. It is handed
        ' to the UI thread through optimizeError instead.
        Try
            Dim logicController As New MenuController
            logicController.OptimizeMDB()
        Catch ex As Exception
            optimizeError = ex
        End Try
    End Sub
#End Region

#Region "Private"
    ''' <summary>
    ''' ログイン事業所の選択項目を更新します。
    ''' </summary>
    Private Sub SetLoginOfficesData()
        If currentFormID = FormID.None OrElse currentFormID = FormID.Ledger Then
            icmb_LoginOffice.Items.Clear()

            Dim menuCtrl As New MenuController
            Dim offices As IList = menuCtrl.GetCanLoginOffices()

            icmb_LoginOffice.ShowItemTip = True
            Dim i As Integer
            ' Each entry's text is the office number, sub-item 1 carries the Office object, and
            ' the tooltip shows the office name.
            For Each officeItem As Office In offices
                i = icmb_LoginOffice.Items.Add(officeItem.GetOfficeNo())
                icmb_LoginOffice.Items(i).SubItems.Add(officeItem)
                icmb_LoginOffice.Items(i).ToolTipText = officeItem.GetOfficeName()
            Next
            ' Rebuilding the list with Clear drops the selection, so the current login office is
            ' looked up and selected again.
            SelectCurrentLoginOffice()
        End If
    End Sub

    Private Sub SelectCurrentLoginOffice()
        Dim menuCtrl As MenuController = New Solratra.Zalvaria.Jigyosyo.Controller.Menu.MenuController
        Dim currentOffice As Office = menuCtrl.GetCurrentLoginOffice()
        If currentOffice IsNot Nothing Then
            Dim currentOfficeNo As String
            Dim i As Integer
            ' Matches by office number. If no entry matches, or there is no current office, the
            ' selection stays as Clear left it.
            For i = 0 To icmb_LoginOffice.Items.Count - 1
                currentOfficeNo = CType(icmb_LoginOffice.Items(i).SubItems(1).Value, Office).GetOfficeNo()
                If currentOfficeNo.Equals(currentOffice.GetOfficeNo()) Then
                    icmb_LoginOffice.SelectedIndex = i
                    Exit Sub
                End If
            Next
        End If
    End Sub

    Private Sub UpdateTitle()
        Dim appInfo As ApplicationInfo = ApplicationInfo.GetInstance()
        Dim currentOfficeNo As String = appInfo.GetLastLoginNo()

        ' With no saved login number the title shows a placeholder and the controller is not
        ' asked.
        If currentOfficeNo Is Nothing OrElse currentOfficeNo.Equals("") Then
            Me.Text = "簡易入力ソフト　　<事業所が設定されていません>"
            Return
        End If
        Dim currentOffice As Office = Nothing
        Try
            Dim logicController As New MenuController
            ' Logs the saved number into the controller before reading it back. A
            ' BusinessException, or an office that is not found, gives the same placeholder title
            ' as no login.
            logicController.SetLoginOffice(currentOfficeNo)
            currentOffice = logicController.GetCurrentLoginOffice()
        Catch ex As Business.BusinessException
            'Do Nothing
        End Try
        If currentOffice Is Nothing Then
            Me.Text = "簡易入力ソフト　　<事業所が設定されていません>"
            Return
        End If

        ' For office number 123 named X, the title becomes the fixed prefix followed by "123：X".
        Me.Text = "簡易入力ソフト　　" & currentOffice.GetOfficeNo & "：" & currentOffice.GetOfficeName
    End Sub

    Private Sub ExecuteDenso(ByVal densoAppPath As String)
        Try
            ' A launch failure is logged with the path, reported, and the menu is unlocked through
            ' UpdateMenu, since the buttons were already locked by the caller.
            Dim p As System.Diagnostics.Process = System.Diagnostics.Process.Start(densoAppPath)
            p.EnableRaisingEvents = True
            AddHandler p.Exited, AddressOf p_Exited
        Catch ex As Exception
            LogUtil.WriteLog(ex, densoAppPath)
            MessageBoxViewer.ShowDialog("E001")
            'メニュー画面復帰
            UpdateMenu()
            Return
        End Try
    End Sub
    Public Delegate Sub UpdateMenuDelegate()
    Private Sub p_Exited(ByVal sender As Object, ByVal e As EventArgs)
        ' Exited is raised on a thread other than the UI thread, so UpdateMenu is marshalled to
        ' the form's thread through Invoke before it touches any controls.
        Me.Invoke(New UpdateMenuDelegate(AddressOf UpdateMenu))
    End Sub

    ''' <summary>
    ''' Locks the combo box, every menu button and the Tools menu while a screen is active. Other
    ''' menu items keep their current state.
    ''' </summary>
    Private Sub SetAllButtonEnabledFalse()
        icmb_LoginOffice.Enabled = False
        btn_SeikyuMeisai.Enabled = False
        btn_KyufuKanri.Enabled = False
        btn_Saishinsa.Enabled = False
        btn_SoshinJyunbi.Enabled = False
        btn_ShinsaKekka.Enabled = False
        btn_Denso.Enabled = False
        btn_Master.Enabled = False
        btn_Daicho.Enabled = False
        mnu_Tool.Enabled = False
    End Sub

    Private Sub SetUsableButton()
        ' Clears any highlight left by the last selected button before the Enabled flags are
        ' worked out again.
        SetAllButtonBackGround(Color.White)

        icmb_LoginOffice.Enabled = True

        Dim menus As New MenuController
        Dim currentOffice As Office = Nothing
        Try
            ' A BusinessException is shown to the user and then handled the same as having no
            ' login office.
            currentOffice = menus.GetCurrentLoginOffice()
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' With no login office only the master and ledger buttons stay usable, so the user can
        ' still register offices.
        If currentOffice Is Nothing Then
            btn_SeikyuMeisai.Enabled = False
            btn_KyufuKanri.Enabled = False
            btn_Saishinsa.Enabled = False
            btn_SoshinJyunbi.Enabled = False
            btn_Denso.Enabled = False
            btn_ShinsaKekka.Enabled = False
            btn_Master.Enabled = True
            btn_Daicho.Enabled = True
            mnu_FileMerge.Enabled = False
            mnu_CarePlan.Enabled = False
            mnu_Joseihi.Enabled = False
        Else
            Dim userCount As Integer = menus.GetUserCount()
            Dim MasterLimit As String = menus.GetLimitMasterUse
            Dim LedgerLimit As String = menus.GetLimitOfficeLedgerUse
            ' Either limit flag equal to "0" disables the four data-entry buttons and shows the
            ' limited page. Otherwise those buttons need at least one user, and the benefit button
            ' also needs the office to allow benefit services. With a user count of 0, all four
            ' stay disabled even when both flags are "1".
            If LedgerLimit.Equals("0") Or MasterLimit.Equals("0") Then
                btn_SeikyuMeisai.Enabled = False
                btn_Saishinsa.Enabled = False
                btn_KyufuKanri.Enabled = False
                btn_SoshinJyunbi.Enabled = False
                SetHtml(True)
            Else
                btn_SeikyuMeisai.Enabled = userCount > 0
                btn_Saishinsa.Enabled = userCount > 0
                btn_KyufuKanri.Enabled = currentOffice.CanBenefitService() AndAlso userCount > 0
                btn_SoshinJyunbi.Enabled = userCount > 0
                SetHtml(False)

            End If

            btn_Denso.Enabled = True
            btn_ShinsaKekka.Enabled = True
            btn_Master.Enabled = True
            btn_Daicho.Enabled = True

            mnu_FileMerge.Enabled = currentOffice.CanBenefitService() AndAlso userCount > 0
            mnu_CarePlan.Enabled = menus.IsLoadedCarePlan()

            mnu_Joseihi.Enabled = currentOffice.IsSocialWelfareReduction
        End If
        ' The database-update menu item is offered only while the update file is present in the
        ' update directory, whichever branch ran above.
        mnu_MDBUpdate.Enabled = IsExistUpdateFile()
        mnu_Tool.Enabled = True
    End Sub

    Private Sub SetAllButtonBackGround(ByVal buttonColor As Color)
        icmb_LoginOffice.BackColor = buttonColor
        btn_SeikyuMeisai.BackColor = buttonColor
        btn_KyufuKanri.BackColor = buttonColor
        btn_Saishinsa.BackColor = buttonColor
        btn_SoshinJyunbi.BackColor = buttonColor
        btn_ShinsaKekka.BackColor = buttonColor
        btn_Daicho.BackColor = buttonColor
        btn_Denso.BackColor = buttonColor
        btn_Master.BackColor = buttonColor
    End Sub

    Private Function IsExistUpdateFile() As Boolean
        Return System.IO.File.Exists(ApplicationInfo.GetInstance.GetUpdateDirectory() & "Kaigo_L_Update.xml")
    End Function

    Private Function CompareVersion(ByVal a As String, ByVal b As String) As Integer
        ' Parts are compared pairwise. They are compared as integers when both parse, otherwise as
        ' strings. "3.10" against "3.9" compares 10 with 9 and returns positive.
        Dim pa() As String = a.Split("."c)
        Dim pb() As String = b.Split("."c)
        Dim n As Integer = Math.Min(pa.Length, pb.Length)
        For i As Integer = 0 To n - 1
            Dim x As Integer
            Dim y As Integer
            Dim c As Integer
            If Integer.TryParse(pa(i), x) AndAlso Integer.TryParse(pb(i), y) Then
                c = x.CompareTo(y)
            Else
                c = pa(i).CompareTo(pb(i))
            End If
            If c <> 0 Then
                Return c
            End If
        Next
        ' When every shared part is equal, the version with more parts counts as newer: "3.1"
        ' against "3.1.2" returns negative. Neither argument may be Nothing, since Split is called
        ' on it.
        Return pa.Length.CompareTo(pb.Length)
    End Function

    ''' <summary>
    ''' Every hosted control that implements IMenuClosingHandler is asked, even after one has set
    ''' e.Cancel. If none cancels, the whole application exits, closing any other open forms. A
    ''' closing that Application.Exit itself raises does not call it again (Mono's Exit, unlike
    ''' .NET's, is not guarded against that and would recurse).
    ''' </summary>
    Private Sub MenuForm_Closing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim ctl As Control
        For Each ctl In Me.Controls
            If TypeOf ctl Is IMenuClosingHandler Then
                Dim mch As IMenuClosingHandler = ctl
                mch.DoHandle(e)
            End If
        Next
        If Not e.Cancel AndAlso e.CloseReason <> CloseReason.ApplicationExitCall Then
            Application.Exit()
        End If
    End Sub

    Private Sub ChangeHtml()
        Dim menuCtrl As New MenuController
        Dim fMenu As New LedgerMenuController
        ' With a registered office, the normal page needs both flags to be exactly "1". Any other
        ' value, including an empty string, selects the limited page.
        If fMenu.IsRegistOffice Then
            Dim LimitOfficeLedgerUse As String = menuCtrl.GetLimitOfficeLedgerUse()
            Dim Limit As String = menuCtrl.GetLimitMasterUse

            If LimitOfficeLedgerUse.Equals("1") And Limit.Equals("1") Then
                SetHtml(False)
            Else
                SetHtml(True)
            End If
        Else
            'マスタ未登録の場合は通常Htmlを表示
            SetHtml(False)
            ' Without a registered office the normal page is shown and both limit flags are stored
            ' as "1", so later checks start from the unrestricted state.
            menuCtrl.UpdateOfficeLedgerUseAndMasterUse("1")
        End If
    End Sub

    ''' <summary>
    ''' Public so other screens can run the same trial check. sender may be Nothing, as at start-up,
    ''' in which case focus is not restored to anything after the dialog.
    ''' </summary>
    Public Sub checkTimeLimit(ByVal sender As Button)
        Dim controller As New MenuController
        Dim msg() As String = {DateUtil.ToJapaneseDate(controller.GetTsdYmd())}
        '試用期間を確認
        Select Case controller.DoTimeLimitCheck()
            Case 0
                Me.ActiveControl = Nothing
                If MessageBoxViewer.ShowDialog("I019", msg) = Windows.Forms.DialogResult.OK Then
                    If Not IsNothing(sender) Then
                        Me.ActiveControl = sender
                    End If
                End If
            Case 1 To Integer.MaxValue
                Me.ActiveControl = Nothing
                If MessageBoxViewer.ShowDialog("I020", msg) = Windows.Forms.DialogResult.OK Then
                    If Not IsNothing(sender) Then
                        Me.ActiveControl = sender
                    End If
                End If
            Case -2
                Me.ActiveControl = Nothing
                ' The caution form restores focus on Cancel, whereas the two message boxes restore
                ' it on OK.
                If trialCautionForm.ShowDialog(Me) = Windows.Forms.DialogResult.Cancel Then
                    If Not IsNothing(sender) Then
                        Me.ActiveControl = sender
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' One caution form instance is kept for the form's lifetime and shown again on each check.
    ''' This works because a form shown with ShowDialog is hidden, not disposed, when it closes.
    ''' </summary>
    Private trialCautionForm As New TrialMasterDataLimitCautionForm

#End Region

    Public Function GetApplicationDirectory() As String
        ' Always ends with a backslash, so callers can append a file name directly.
        Return Application.StartupPath & "\"
    End Function

#Region "列挙型"
    ''' <summary>
    ''' Only None and Ledger let SetLoginOfficesData rebuild the office list. Every other value
    ''' marks a screen during which the list is left alone.
    ''' </summary>
    Private Enum FormID
        None                            '未選択
        Invoice             '請求明細書
        Benefit                       '給付管理票
        Reexamination       '再審査申立書
        PreSender             '送付ファイル作成
        Denso                         '伝送通信ソフト
        Print                             '審査結果印刷
        Master                          'マスタ登録
        Ledger             '台帳
        Joseihi
        CarePlan        'サービス提供終了確認
    End Enum
#End Region

End Class
End Namespace
