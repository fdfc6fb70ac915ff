' Drives a screen that prepares claim data for sending. On load it fills the claim month, drive
' and transmission choices, the untransmitted invoice, benefit and reexamination lists, and the
' list of sent transmissions. It then writes CSV files for sending, or cancels an earlier
' transmission. Loading and reloading run one fixed sequence of fill methods with the month combo
' box's change handler detached, so setting its selection in code does not refresh the list a
' second time. The send and cancel handlers both end in DoReload, which rebuilds every list and
' restores the chosen month.
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master.Office
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Print
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Sender
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Master

Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
Partial Public Class SenderPrepareControl
    Inherits UserControl
    Implements IMenuClosingHandler

    Public WithEvents btn_SendAction As System.Windows.Forms.Button
    Public WithEvents btn_Cancellation As System.Windows.Forms.Button

    ''' <summary>
    ''' Observers are registered only through the constructor that takes an IUIObserver; the
    ''' parameterless constructor leaves the list empty.
    ''' </summary>
    Private observable As New UIObservable

    ''' <summary>
    ''' True only while the send handler runs; the Finally block resets it on every exit path,
    ''' including the early Exit Sub branches.
    ''' </summary>
    Private editting As Boolean = False

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor first, so the designer controls exist before the
    ''' observer is added.
    ''' </summary>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        observable.AddObserver(observer)
    End Sub
#Region "画面イベント処理"

    Private Sub SendPrepareControl_Load(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles MyBase.Load

        '説明タブのWebページを表示するためのパスを設定する
        SetGuide()

        '情報表示
        Dim waitngForm As New WaitingForm
        ' The Finally block closes the waiting form even when DoLoad rethrows after clearing the
        ' screen.
        Try
            '表示処理
            waitngForm.Show("データ取得中です。", "しばらくお待ちください。")
            ' Lets the waiting form paint before the blocking load starts.
            Application.DoEvents()

            'ロード処理
            DoLoad()

        Finally
            '情報表示停止
            waitngForm.Close()
        End Try

    End Sub

    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick

        ' Dispatches by the clicked button's position in the toolbar. Only indexes 0, 2 and 3 have
        ' an action; a click on any other index does nothing.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                DoReturn()
            Case 2
                DoInvoiceInfoPrint()
            Case 3
                DoInvoiceListPrint()
        End Select

    End Sub

    Private Sub btn_SendAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SendAction.Click
        Dim waitngForm As New WaitingForm
        Try
            ' The two background colours are reset to white before validation, so no highlight
            ' from an earlier failed attempt remains.
            editting = True

            '請求年月背景色　白
            ied_ClaimMonth.BackColor = Color.White
            '媒体選択背景色　白
            icmb_Drive.BackColor = Color.White

            '必須チェック
            UIDataValidator.CheckRequire(ied_ClaimMonth)

            '請求年月のバリデーションチェック
            If UIDataValidator.ChackDayOfNextMonth(ied_ClaimMonth) = False Then
                'メッセージ出力
                If (MessageBoxViewer.ShowDialog("C020")) = DialogResult.No Then
                    ' Leaves without building files when the user declines the C020 confirmation.
                    Exit Sub
                End If
            End If

            'FDの場合、ドライブの必須チェック
            If "ＦＤ".Equals(icmb_Transmission.SelectedValue) Then
                ' The drive is required only when the transmission method is "ＦＤ".
                UIDataValidator.CheckRequire(icmb_Drive)
            End If

            '請求年
            SetClaimDataToClaimYear()

            'CSVファイル検出
            CheckFoundCsvFile()

            '送致データ無しの場合抜ける
            If senderInvoices Is Nothing And benefitClaimYear Is Nothing And reexaminationClaimYear Is Nothing Then
                ' Uses And rather than AndAlso, so all three fields are tested. The handler stops
                ' only when none of the invoice, benefit or reexamination data was prepared.
                Exit Sub
            End If

            '表示処理
            waitngForm.Show("ファイル作成中です。", "しばらくお待ちください。")
            ' Repaints the waiting form before CSV creation blocks the UI thread.
            Application.DoEvents()

            'カーソル制御
            Cursor = Cursors.WaitCursor

            'CSVファイル作成処理
            CreateCSVFile()

            '更新
            UpdateClaimYears()

            'リロード処理
            DoReload(DateUtil.ToDominicalMonth(ied_ClaimMonth.Text), "0")

            'カーソル制御
            Cursor = Cursors.Default

        Catch ex As InvalidDataException
            ' Validation failures show the coded message and move focus to the offending control
            ' when one is attached. No temp files are moved on this path.
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            '失敗した時ファイル削除
            SenderApplicationInfo.MoveTempFiles( _
            Me.GetPath, _
            "*" + Me.GetExtension())

            ' Any other failure first moves the temp files that match the extension under GetPath,
            ' then propagates the exception to the caller.
            Throw ex
        Finally
            ' In the early-exit branches the waiting form was never shown, but Close is still
            ' called here.
            editting = False
            '情報表示停止
            waitngForm.Close()
        End Try

    End Sub

    Private Sub btn_Cancellation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancellation.Click

        'データグリッドビューに一件も存在しない時、処理を終了する
        If spr_SendAfter_Sheet1.SelectionCount = 0 Then Return

        ' Column 4 of the active row holds the ClaimYear object itself, not display text.
        Dim transmissionClaimYear As ClaimYear = _
            spr_SendAfter_Sheet1.Cells(spr_SendAfter_Sheet1.ActiveRowIndex, 4).Value

        ' When this call returns False the cancel stops before any controller update.
        If TransmissionClaimYears.UpdateClaimYear( _
            transmissionClaimYear, _
            spr_InvoiceList_Sheet1, _
            senderBenefit, _
            senderReexamination) = False Then
            Return
        End If

        'CSVファイル件数取得
        Dim controller As SenderController = New SenderController
        ' Loads every recorded transmission, so that all related entries can be matched below.
        Dim claimYears As IList = controller.GetTransmissions()

        Dim cancelClaimYears As IList = New ArrayList

        'カーソル制御
        Cursor = Cursors.WaitCursor

        '一覧から選択された未送信差し戻しの請求年データを指定して取消
        If transmissionClaimYear.GetExchangeInfoIdentificationNo.Equals("7111") OrElse _
            transmissionClaimYear.GetExchangeInfoIdentificationNo.Equals("7113") Then

            ' For exchange numbers 7111 and 7113 only the selected row's own ClaimYear is
            ' cancelled.
            SetDataToCancelClaimYear(transmissionClaimYear)
            cancelClaimYears.Add(transmissionClaimYear)
        Else
            ' For any other exchange number, every transmission with the same claim date and the
            ' same exchange number is cancelled together. For example, a list with three entries
            ' that share the selected row's date and number yields three cancellations.
            For Each listClaimYear As ClaimYear In claimYears
                If listClaimYear.GetClaimDate.Equals(transmissionClaimYear.GetClaimDate) AndAlso _
                   listClaimYear.GetExchangeInfoIdentificationNo.Equals(transmissionClaimYear.GetExchangeInfoIdentificationNo) Then

                    SetDataToCancelClaimYear(listClaimYear)
                    cancelClaimYears.Add(listClaimYear)
                End If
            Next
        End If

        ' Persists all cancellations in one call. An empty list is passed when nothing matched.
        controller.UpdateClaimYears(cancelClaimYears)

        ' The cached send data is cleared so that a later send starts from fresh data.
        senderInvoices = Nothing
        senderBenefit = Nothing
        senderReexamination = Nothing

        benefitClaimYear = Nothing
        reexaminationClaimYear = Nothing

        '再表示処理
        DoReload(icmb_SelectSeikyuMonth.SelectedItem.SubItems(1).Value, "1")

        'カーソル制御
        Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' ClaimYear is changed in place: the month is set to the fixed value "999999" and the file
    ''' name, date and version are cleared. Callers then pass the same object to UpdateClaimYears.
    ''' </summary>
    Private Shared Sub SetDataToCancelClaimYear(ByRef cancelTarget As ClaimYear)
        cancelTarget.SetClaimMonth("999999")
        cancelTarget.SetClaimFileName(String.Empty)
        cancelTarget.SetClaimDate(String.Empty)
        cancelTarget.SetClaimVersion(String.Empty)
    End Sub

    ''' <summary>
    ''' DoLoad and DoReload detach this handler, so it runs only for selections the user makes.
    ''' </summary>
    Private Sub cmb_SelectSeikyuDate_SelectedIndexChanged(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles icmb_SelectSeikyuMonth.SelectedIndexChanged
        ' A cleared or empty combo box raises the event with no item; this guard skips the refresh
        ' in that case.
        If icmb_SelectSeikyuMonth.SelectedItem Is Nothing Then Return

        SetDataToTransmissionsList()

        '選択
        SetSheetViewAddSelection(spr_SendAfter_Sheet1, 0)

    End Sub
#End Region

#Region "スプレッド処理"
    ''' <summary>
    ''' Cancelling the double-click keeps the grid read-only.
    ''' </summary>
    Private Sub spr_InvoiceList_CellDoubleClick(ByVal sender As Object, _
        ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_InvoiceList.CellDoubleClick

        '編集不可と設定
        e.Cancel = True

    End Sub

    Private Sub spr_SendAfter_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_SendAfter.CellDoubleClick
        '編集不可と設定
        e.Cancel = True
    End Sub

    Private Sub spr_SendAfter_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_SendAfter.CellClick

        ' Header clicks and negative row indexes (clicks outside data rows) leave the cancel
        ' button as it is.
        If e.ColumnHeader Then Return

        If e.Row < 0 Then Return

        '行がなければ処理を抜ける
        If spr_SendAfter_Sheet1.RowCount = 0 Then Exit Sub

        '取消ボタンを使用可
        btn_Cancellation.Enabled = True

    End Sub
#End Region

#Region "制御用メソッド"
    ''' <summary>
    ''' Builds the help page path from the configured HTML directory.
    ''' </summary>
    Private Sub SetGuide()
        '説明タブのWebページを表示するためのパスを設定する
        WebBrowser.Navigate( _
        ApplicationInfo.GetInstance.GetHtmlDirectory + "Sender/SenderPrepare.html")
    End Sub

    ''' <summary>
    ''' The order matters: the claim month list must be filled before index 0 is chosen, and the
    ''' transmissions list reads that selection.
    ''' </summary>
    Private Sub DoLoad()

        '選択変更を一旦削除
        RemoveHandler icmb_SelectSeikyuMonth.SelectedIndexChanged, _
        AddressOf cmb_SelectSeikyuDate_SelectedIndexChanged

        ' If any step fails, the catch block clears the grids and disables the controls, then
        ' rethrows. The AddHandler at the end is then skipped, so the month combo box stays
        ' detached and disabled.
        Try
            '請求年月
            SetDataToControls()

            ' Runs before the lists are filled, directly after the claim month and drive controls
            ' are set.
            SetControlSelectedMakingMedium()

            '請求データ一覧
            SetDataToInvoiceUntransmissions()

            '給付データ一覧
            SetDataToBenefitUntransmissions()

            '再審査データ一覧
            SetDataToReexaminationUntransmissions()

            '請求月
            SetDataToClaimMonth()

            'コンボボックス0件でない時、処理を実行する
            If icmb_SelectSeikyuMonth.Items.Count() > 0 Then
                '先頭選択
                icmb_SelectSeikyuMonth.SelectedIndex = 0
            End If

            '一覧
            SetDataToTransmissionsList()

            '明細一覧（請求データ）の選択
            SetSheetViewAddSelection(spr_InvoiceList_Sheet1, 0)

            '明細一覧（送信前）の選択
            SetSheetViewAddSelection(spr_SendAfter_Sheet1, 0)

            'メニュー用
            '送致ボタン制御
            SetControlSendActionBtn(True)
            '取消ボタン制御
            SetControlCancellationBtn(True)

            ' Without the Denso install, the first two transmission choices are removed. Index 1
            ' goes first, so that removing index 0 still hits the original first item.
            If Not ApplicationInfo.GetInstance.IsInstalledDenso Then
                '電送のインストール無し時
                icmb_Transmission.Items.RemoveAt(1)
                icmb_Transmission.Items.RemoveAt(0)
            Else
                '電送のインストール時、既定の送信方法を選択する
                icmb_Transmission.SelectedIndex = DensoUserCheck.SetCombBoxValue()
            End If

            '初期表示時エラーが発生する可能性があるため処理順的一番後ろに持ってくる。
            CreateDirectory()

        Catch ex As Exception

            '印刷モードボタンを無効
            tlb_btn_Print.Enabled = False
            ' Print buttons are disabled so that nothing can print from the half-loaded screen.
            tlb_btn_PrintInvoiceList.Enabled = False

            '画面クリア
            spr_InvoiceList_Sheet1.RowCount = 0
            ' The benefit and reexamination counts are labels, so they are reset as text rather
            ' than as row counts.
            lbl_BenefitCnt.Text = "0"
            lbl_ReexaminationCnt.Text = "0"
            spr_SendAfter_Sheet1.RowCount = 0

            'その他コントロール
            ied_ClaimMonth.Enabled = False
            icmb_Drive.Enabled = False

            '取消
            SetControlCancellationBtn(False)
            '送致
            SetControlSendActionBtn(False)
            'その他コントロール
            icmb_SelectSeikyuMonth.Enabled = False

            ' Rethrows to SendPrepareControl_Load, whose Finally closes the waiting form.
            Throw ex

        End Try

        '選択変更を追加
        AddHandler icmb_SelectSeikyuMonth.SelectedIndexChanged, _
        AddressOf cmb_SelectSeikyuDate_SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' yyyymm is matched against sub-item 1 of each month entry. A prmMode of "1", used after a
    ''' cancel, clears the selection on the sent list; any other value selects its first row.
    ''' </summary>
    Private Sub DoReload(ByVal yyyymm As String, ByVal prmMode As String)

        '選択変更を一旦削除
        RemoveHandler icmb_SelectSeikyuMonth.SelectedIndexChanged, _
        AddressOf cmb_SelectSeikyuDate_SelectedIndexChanged

        '請求年月
        SetDataToControls()

        '請求データ一覧
        SetDataToInvoiceUntransmissions()

        '給付データ一覧
        SetDataToBenefitUntransmissions()

        '再審査データ一覧
        SetDataToReexaminationUntransmissions()

        '請求月
        SetDataToClaimMonth()

        ' Each entry's sub-item 1 is compared with yyyymm. The first match is selected and the
        ' loop stops.
        Dim benefitClaimMonth As String
        For index As Integer = 0 To icmb_SelectSeikyuMonth.Items.Count() - 1

            benefitClaimMonth = icmb_SelectSeikyuMonth.Items(index).SubItems(1).Value

            If benefitClaimMonth.Equals(yyyymm) Then
                '元の選択行を選ぶ
                icmb_SelectSeikyuMonth.SelectedIndex = index
                Exit For
            End If
        Next

        'index未設定の場合
        If icmb_SelectSeikyuMonth.SelectedIndex < 0 AndAlso icmb_SelectSeikyuMonth.Items.Count > 0 Then
            ' When nothing matched but entries exist, the reload falls back to the first month, so
            ' the transmissions list always has a selection to read.
            icmb_SelectSeikyuMonth.SelectedIndex = 0
        End If

        '一覧
        SetDataToTransmissionsList()

        '明細一覧（請求データ）の選択
        SetSheetViewAddSelection(spr_InvoiceList_Sheet1, 0)

        '明細一覧（送信前）の選択
        If prmMode.Equals("1") Then
            ' After a cancel, no sent row stays selected, so the cancelled entry does not remain
            ' highlighted.
            SetSheetViewRemoveSelection(spr_SendAfter_Sheet1, 0)
        Else
            SetSheetViewAddSelection(spr_SendAfter_Sheet1, 0)
        End If

        'メニュー用
        '送致ボタン制御
        SetControlSendActionBtn(True)
        '取消ボタン制御
        SetControlCancellationBtn(True)

        '選択変更を追加
        AddHandler icmb_SelectSeikyuMonth.SelectedIndexChanged, _
        AddressOf cmb_SelectSeikyuDate_SelectedIndexChanged

    End Sub

    Private Sub SetDataToControls()

        UIDateUtil.SetClaimMonth(ied_ClaimMonth)

        '削除
        icmb_Drive.Items.Clear()
        ' The drive list is rebuilt on every load and reload, so drives added or removed since the
        ' last call are reflected.
        Dim drives As ICollection = DriveInfo.GetInstance.GetFloppyDrives()
        For Each drive As String In drives
            icmb_Drive.Items.Add(drive)
        Next
        ' With no floppy drives the drive combo box has no selection. Sending by "ＦＤ" then fails
        ' the drive check in the send handler.
        If icmb_Drive.Items.Count > 0 Then
            icmb_Drive.SelectedIndex = 0
        End If

        ' Without the Denso install, any transmission choice other than "指定フォルダ" is forced to
        ' "ＦＤ".
        If Not ApplicationInfo.GetInstance.IsInstalledDenso AndAlso "指定フォルダ".Equals(icmb_Transmission.SelectedValue) = False Then
            icmb_Transmission.SelectedValue = "ＦＤ"
        End If

    End Sub
#End Region

End Class
End Namespace
