' Implements the office ledger screen as a user control: a grid lists offices, and a detail group
' edits one office's number, name, type, own-office flag, address and services. Work moves through
' three modes. Default mode shows the detail read-only and allows delete and print, insert mode
' starts a new blank Office, and update mode loads an existing Office by its number. The editting
' and isNew fields, set by those mode methods, decide whether discard confirmations appear and
' whether a save registers or modifies. currentOffice is the shared record: SetOfficeData fills
' the controls from it, CheckData validates it, and AssembleOffice writes the fields back before
' RegistOffice sends it to OfficeLedgerController. Offices with untransmitted claim entries can be
' opened but not saved or deleted, and observers given to the constructor hear of menu returns and
' login-office changes.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.UI.Master
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster


Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class OfficeLedgerControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    ''' <summary>
    ''' Designer constructor: builds the child controls only and registers no observer.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor so the controls exist, then registers the observer
    ''' that DoReturn and RegistOffice notify.
    ''' </summary>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        observable.addObserver(observer)
    End Sub

#Region " フィールド "

    ''' <summary>オブジェクト監視</summary>
    Private observable As UIObservable = New UIObservable()

    ''' <summary>編集中フラグ</summary>
    Private editting As Boolean = False

    ''' <summary>新規フラグ</summary>
    Private isNew As Boolean = False

    ''' <summary>事業所所在地入力前面</summary>
    Private addressForm As OfficeLedgerAddressForm = New OfficeLedgerAddressForm()

    ''' <summary>事業所TO</summary>
    Private currentOffice As Office

    ''' <summary>印刷フォーム</summary>
    Private printForm As OfficePrintForm = New OfficePrintForm()

#End Region

#Region " フォームロード "

    ''' <summary>
    ''' 画面ロード時の初期処理を行う
    ''' </summary>
    Private Sub OfficeLedgerControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the hint page, the office grid, the office-type combo and the service defaults in
        ' that order, then shows the second tab; SetOfficeList has already selected the first row.
        ' Only BusinessException is caught and shown.
        Try
            SetGuide()
            SetOfficeList()
            SetOfficeTypes()
            ctrl_OfficeServiceControl.SetDefaultData()
            tab_List.SelectedIndex = 1
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

#Region " ボタンイベント "

    ''' <summary>
    ''' ツールバーボタン押下時の処理を行う
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' The action is chosen by the clicked button's position in the toolbar, and indexes
        ' without a case do nothing; only the delete branch catches BusinessException.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                DoReturn()
            Case 2
                CreateNewOffice()
            Case 3
                Try
                    RemoveOffice()
                Catch ex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
            Case 5
                DoPrint()
        End Select
    End Sub

    ''' <summary>
    ''' 選択中の事業所を編集状態にする
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' Layout stays suspended while the detail area is rebuilt, so the early exit after a
        ' refused discard must resume it too.
        Me.SuspendLayout()
        ' While another office is being edited, the user must answer Yes to C002 before that input
        ' is overwritten.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Me.ResumeLayout()
            Exit Sub
        End If

        Dim claimYearList As IList
        Dim controller As OfficeLedgerController = New OfficeLedgerController()
        ' The controller returns the selected office's untransmitted claim entries; a non-empty
        ' list turns this open into view-only.
        claimYearList = controller.HasUntransmissions(GetSelectedOffice())

        ' 未送信の月が存在する場合は登録不可
        Dim untransmitted As Boolean = False
        If claimYearList.Count > 0 Then
            ' W045 receives the built entry list first and the fixed office label second;
            ' RemoveOffice passes the same two values to W019 in the opposite order.
            Dim msg As String = GetHasUntransmissionMessage(claimYearList)
            Dim messageParam(1) As String
            messageParam(0) = msg
            messageParam(1) = "事業所"
            MessageBoxViewer.ShowDialog("W045", messageParam)
            untransmitted = True
        End If

        ' With untransmitted = True, SetUpdateMode leaves btn_Left disabled, so the office can be
        ' viewed but not saved.
        SetUpdateMode(untransmitted)
        ' The service control is cleared and put in insert mode before SetOfficeData loads the
        ' full office, so rows from the previously shown office are not left behind.
        ctrl_OfficeServiceControl.ClearData()
        ctrl_OfficeServiceControl.SetInsertMode()
        SetOfficeData()
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' 入力中の事業所を登録する
    ''' </summary>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        Me.SuspendLayout()
        Try
            ' Validation runs before the C018 question, so invalid input is reported without
            ' asking about the services first.
            CheckData()

            ' C018 is asked only while the embedded service control reports an unfinished edit;
            ' answering No abandons the save before anything is sent.
            If ctrl_OfficeServiceControl.IsEditting() AndAlso MessageBoxViewer.ShowDialog("C018") = DialogResult.No Then
                Me.ResumeLayout()
                Exit Sub
            End If

            ' After a successful save the detail is cleared and default mode restored, which
            ' resets editting and isNew.
            RegistOffice()
            ClearOfficeInfo()
            SetDefaultMode()
        Catch ex As InvalidDataException
            ' A validation failure carries a message code, its parameters and optionally the
            ' control at fault, which then gets focus; CheckData may already have coloured that
            ' control pink.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' 所在地等入力画面を表示する
    ''' </summary>
    Private Sub btn_Syozaiti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Syozaiti.Click
        ' Opens the single reused address dialog on the address held by currentOffice, which
        ' CreateNewOffice or SetOfficeData has set.
        addressForm.ShowDialog(Me, currentOffice.GetOfficeAddress())
    End Sub

#End Region

#Region " 一覧イベント "

    ''' <summary>
    ''' 事業所一覧のダブルクリック時の処理を行う
    ''' </summary>
    Private Sub spr_Jigyosyo_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Jigyosyo.CellDoubleClick
        ' Double-clicks on the column header are ignored.
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' A double-click on a data row behaves like btn_Right and opens that office for editing;
        ' cancelling the event stops the grid's own double-click handling.
        btn_Right_Click(sender, e)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' 事業所一覧のクリック時の処理を行う
    ''' </summary>
    Private Sub spr_Jigyosyo_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Jigyosyo.CellClick
        ' Header clicks are ignored; without an active edit the grid handles the click on its own.
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' 編集中の場合、編集破棄の確認メッセージを表示
        If editting Then
            ' On Yes the detail is reset and the clicked row is selected by hand across three
            ' columns; on No the click is cancelled so the row being edited stays selected.
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                ClearOfficeInfo()
                SetDefaultMode()
                spr_Jigyosyo_Sheet1.ClearSelection()
                spr_Jigyosyo_Sheet1.ActiveRowIndex = e.Row
                spr_Jigyosyo_Sheet1.AddSelection(e.Row, 0, 1, 3)
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
    End Sub

#End Region

#Region " 入力イベント "

    ''' <summary>
    ''' 事業所番号の変更時に事業所区分を設定する
    ''' </summary>
    Private Sub ied_JigyosyoNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_JigyosyoNo.TextChanged
        ' Every change of the number is forwarded to the service control, whatever its length.
        ctrl_OfficeServiceControl.SetOfficeNo(ied_JigyosyoNo.Text)

        ' 3桁目で事業所区分を判定する
        If ied_JigyosyoNo.Text.Length = 3 Then
            Select Case ied_JigyosyoNo.Text.Chars(2)
                Case "0"c, "1"c, "2"c, "3"c, "4"c, "5"c, "6"c, "7"c
                    icmb_KijunGaitouTouKubun.SelectedIndex = 0
                Case "8"c
                    icmb_KijunGaitouTouKubun.SelectedIndex = 1
                Case "9"c
                    icmb_KijunGaitouTouKubun.SelectedIndex = 4
                Case "A"c
                    icmb_KijunGaitouTouKubun.SelectedIndex = 5
                Case Else
                    icmb_KijunGaitouTouKubun.SelectedIndex = -1
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 事業所区分でDeleteキー押下時に選択を解除する
    ''' </summary>
    Private Sub icmb_KijunGaitouTouKubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KijunGaitouTouKubun.KeyDown
        ' Delete clears the type after the same C024 confirmation used on selection changes, and
        ' the service control receives an empty type code.
        If e.KeyCode = Keys.Delete Then
            If ctrl_OfficeServiceControl.IsEditting() Then
                If MessageBoxViewer.ShowDialog("C024", "事業所サービス情報") = DialogResult.No Then
                    Exit Sub
                End If
            End If

            ' Setting the index to -1 raises SelectedIndexChanged, which returns at once because
            ' no item is selected, so C024 is not asked a second time.
            icmb_KijunGaitouTouKubun.SelectedIndex = -1
            ctrl_OfficeServiceControl.SetOfficeTypeCode(String.Empty)
        End If
    End Sub

    ''' <summary>
    ''' 事業所区分の変更時に事業所サービスへ区分を設定する
    ''' </summary>
    Private Sub icmb_KijunGaitouTouKubun_SelectedIndexChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_KijunGaitouTouKubun.SelectedIndexChanged
        ' Clearing the combo raises this event with no item; returning here avoids a second prompt
        ' and the cast below.
        If icmb_KijunGaitouTouKubun.SelectedItem Is Nothing Then
            Exit Sub
        End If

        Dim officeTypeCode As String
        If ctrl_OfficeServiceControl.IsEditting() Then
            ' Answering No leaves the combo showing the new choice while the service control keeps
            ' its previous type code.
            If MessageBoxViewer.ShowDialog("C024", "事業所サービス情報") = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The CodeName stored as SubItems(1) by SetOfficeTypes supplies the code.
        officeTypeCode = DirectCast(icmb_KijunGaitouTouKubun.SelectedItem.SubItems(1).Value, CodeName).GetCode()
        ctrl_OfficeServiceControl.SetOfficeTypeCode(officeTypeCode)
    End Sub

    ''' <summary>
    ''' ログイン事業所のチェックを外せないようにする
    ''' </summary>
    Private Sub chk_Jijigyosyo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Jijigyosyo.CheckedChanged
        ' Only unchecking is checked, by comparing the office being edited with the login office
        ' through Office.Equals.
        If Not chk_Jijigyosyo.Checked Then
            Dim controller As OfficeLedgerController = New OfficeLedgerController()
            Dim loginOffice As Office = controller.GetLoginOffice()
            If currentOffice.Equals(loginOffice) Then
                MessageBoxViewer.ShowDialog("N027")
                ' The handler is detached while the box is forced back on, so this method does not
                ' run again for its own change.
                RemoveHandler chk_Jijigyosyo.CheckedChanged, AddressOf chk_Jijigyosyo_CheckedChanged
                chk_Jijigyosyo.Checked = True
                AddHandler chk_Jijigyosyo.CheckedChanged, AddressOf chk_Jijigyosyo_CheckedChanged
            End If
        End If
    End Sub

#End Region

#Region " プロパティ "

#Region " 事業所情報からコントロールへの設定 "

    ''' <summary>
    ''' 入力のヒントを表示する
    ''' </summary>
    Private Sub SetGuide()
        ' Loads the hint HTML from the application's HTML directory and stops the browser from
        ' accepting dropped items.
        WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() & "Ledger/OfficeLedger.html")
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' 事業所区分を設定する
    ''' </summary>
    Private Sub SetOfficeTypes()
        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim officeTypes As IList = controller.GetOfficeTypes()
        ' The list is emptied and the selection reset before refilling, so items from an earlier
        ' load are not duplicated.
        icmb_KijunGaitouTouKubun.Items.Clear()
        icmb_KijunGaitouTouKubun.SelectedIndex = -1
        Dim officeType As CodeName
        Dim itemIndex As Integer
        For i As Integer = 0 To officeTypes.Count - 1
            officeType = DirectCast(officeTypes(i), CodeName)
            ' Each item shows the type name and keeps its CodeName as SubItems(1), the position
            ' SetOfficeData, CheckData and AssembleOffice read it back from. The fixed indexes
            ' used by number inference and by CheckData (1, 3, 4, 5) follow the order returned by
            ' GetOfficeTypes.
            itemIndex = icmb_KijunGaitouTouKubun.Items.Add(officeType.GetName())
            icmb_KijunGaitouTouKubun.Items(itemIndex).SubItems.Add(officeType)
        Next
    End Sub

    ''' <summary>
    ''' 事業所一覧を設定する
    ''' </summary>
    Private Sub SetOfficeList()
        Dim controller As OfficeLedgerController = New OfficeLedgerController()
        Dim offices As IList = controller.GetOffices()
        Dim sheetData As ISheetDataModel = spr_Jigyosyo_Sheet1.Models.Data
        ' Setting RowCount to 0 and then to the new count drops every old row before refilling;
        ' only column 0 (number) and column 1 (name) are written.
        sheetData.RowCount = 0
        sheetData.RowCount = offices.Count
        Dim listOffice As Office
        For i As Integer = 0 To offices.Count - 1
            listOffice = DirectCast(offices(i), Office)
            sheetData.SetValue(i, 0, listOffice.GetOfficeNo())
            sheetData.SetValue(i, 1, listOffice.GetOfficeName())
        Next
        ' With rows present, the first is selected and the row-dependent buttons are enabled; with
        ' none, open, delete and print are disabled. The register button is disabled after every
        ' refresh.
        If sheetData.RowCount > 0 Then
            SelectJigyosyoRow(0)
            btn_Right.Enabled = True
            tlb_btn_Delete.Enabled = True
            tlb_btn_Print.Enabled = True
        Else
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = False
        End If
        btn_Left.Enabled = False
    End Sub

    ''' <summary>
    ''' 事業所一覧を更新し、指定された行にフォーカスをセットする
    ''' </summary>
    ''' <param name="targetOffice">事業所TO</param>
    Private Sub UpdateOfficeList(ByVal targetOffice As Office)
        ' 事業所一覧を更新する
        SetOfficeList()
        ' With no target, as after a deletion, the first row is selected again.
        If targetOffice Is Nothing Then
            SelectJigyosyoRow(0)
            tab_List.SelectedIndex = 1
            Exit Sub
        End If
        Dim sheetData As ISheetDataModel = spr_Jigyosyo_Sheet1.Models.Data
        Dim officeNo As String
        ' 選択中だった行にフォーカスをセットする
        For i As Integer = 0 To sheetData.RowCount - 1
            officeNo = sheetData.GetValue(i, 0).ToString()
            If officeNo.Equals(targetOffice.GetOfficeNo()) Then
                SelectJigyosyoRow(i)
                tab_List.SelectedIndex = 1
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 指定された行を選択状態にする
    ''' </summary>
    ''' <param name="rowIndex">行index</param>
    Private Sub SelectJigyosyoRow(ByVal rowIndex As Integer)
        ' Replaces any selection with columns 0 and 1 of the row and makes it the active row,
        ' which GetSelectedOffice and DoPrint read.
        spr_Jigyosyo_Sheet1.ClearSelection()
        spr_Jigyosyo_Sheet1.ActiveRowIndex = rowIndex
        spr_Jigyosyo_Sheet1.AddSelection(rowIndex, 0, 1, 2)
    End Sub

    ''' <summary>
    ''' デフォルトモードにする
    ''' </summary>
    Private Sub SetDefaultMode()
        ' Disables the detail group, restores colours and clears both flags, then scrolls the grid
        ' back to its first column and brings the active cell into view.
        grp_JigyosyoInfo.Enabled = False
        SetAllControlBackColor(Color.White)
        btn_Left.Enabled = False
        ctrl_OfficeServiceControl.SetDefaultMode()

        tlb_btn_Delete.Enabled = True
        tlb_btn_Print.Enabled = True
        editting = False
        isNew = False
        spr_Jigyosyo.SetViewportLeftColumn(0, 0)
        spr_Jigyosyo.ShowActiveCell(VerticalPosition.Nearest, HorizontalPosition.Nearest)
    End Sub

    ''' <summary>
    ''' 登録モードにする
    ''' </summary>
    Private Sub SetInsertMode()
        ' Delete and print are disabled while a new office is entered, and the number box is
        ' re-enabled because update mode locks it.
        tlb_btn_Delete.Enabled = False
        tlb_btn_Print.Enabled = False
        grp_JigyosyoInfo.Enabled = True
        ied_JigyosyoNo.Enabled = True
        SetAllControlBackColor(Color.White)
        btn_Left.Enabled = True
        ctrl_OfficeServiceControl.SetInsertMode()

        ' These flags make later discard prompts appear and make RegistOffice register instead of
        ' modify.
        editting = True
        isNew = True
    End Sub

    ''' <summary>
    ''' 変更モードにする
    ''' </summary>
    Private Sub SetUpdateMode(ByVal hasUntransmission As Boolean)
      ' Unlike SetInsertMode, this leaves colours and the service control to the caller. The
      ' number is locked because rows and the login office are matched by it.
      tlb_btn_Delete.Enabled = False
      tlb_btn_Print.Enabled = False
      grp_JigyosyoInfo.Enabled = True
      ied_JigyosyoNo.Enabled = False
      ' An office with untransmitted entries can be viewed in this mode but not registered.
      btn_Left.Enabled = Not hasUntransmission
      Me.ActiveControl = chk_Jijigyosyo

      editting = True
      isNew = False
    End Sub

#End Region

#Region " コントロールから事業所情報への設定 "

    ''' <summary>
    ''' 選択中の事業所を取得する
    ''' </summary>
    Private Function GetSelectedOffice() As Office
        ' Builds a new Office holding only the number and name from the active row's cells.
        ' Callers that need the full record, such as SetOfficeData, pass this number to the
        ' controller.
        Dim select_index As Integer = spr_Jigyosyo_Sheet1.ActiveRowIndex()
        Dim JigyosyoNo As String = spr_Jigyosyo_Sheet1.Cells.Get(select_index, 0).Text
        Dim JigyosyoName As String = spr_Jigyosyo_Sheet1.Cells.Get(select_index, 1).Text
        Dim selectedOffice As Office

        selectedOffice = New Office()
        selectedOffice.SetOfficeNo(JigyosyoNo)
        selectedOffice.SetOfficeName(JigyosyoName)

        Return selectedOffice
    End Function

    ''' <summary>
    ''' 事業所の新規作成を行う
    ''' </summary>
    Private Sub CreateNewOffice()
        ' 編集中の場合、編集破棄の確認メッセージを表示
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If

        ' Focus moves, the inputs are cleared, and a fresh Office becomes currentOffice before
        ' insert mode, so the address dialog and the service control work on the new blank record.
        Me.ActiveControl = chk_Jijigyosyo
        ClearOfficeInfo()
        currentOffice = New Office()

        SetInsertMode()
        SetOfficeData(currentOffice)
    End Sub

    ''' <summary>
    ''' 事業所の削除を行う
    ''' </summary>
    ''' <exception cref="BusinessException"></exception>
    Private Sub RemoveOffice()
        ' 削除対象の事業所をセット
        Dim targetOffice As Office = GetSelectedOffice()
        ' Deletion is refused in three cases, each with its own message: the selected office is
        ' the login office (compared by number), the controller reports it as an apartment office,
        ' or it has untransmitted entries.
        Dim controller As OfficeLedgerController = New OfficeLedgerController()

        ' ログイン事業所と同一の場合はエラー
        Dim loginOffice As Office = controller.GetLoginOffice()
        ' When there is no login office, this guard is skipped.
        If Not loginOffice Is Nothing AndAlso loginOffice.GetOfficeNo().Equals(targetOffice.GetOfficeNo()) Then
            MessageBoxViewer.ShowDialog("W011")
            Exit Sub
        End If

        ' 居宅支援事業所の場合はエラー
        If controller.IsApartmentOffice(targetOffice) Then
            MessageBoxViewer.ShowDialog("W044")
            Exit Sub
        End If

        ' 未送信の月が存在する場合エラー
        Dim claimYearList As IList = controller.HasUntransmissions(GetSelectedOffice())
        ' GetSelectedOffice is called again here; it reads the same active row and so gives the
        ' same number.
        If claimYearList.Count > 0 Then
      Dim msg As String = GetHasUntransmissionMessage(claimYearList)
      Dim errorParam(1) As String
      errorParam(0) = "事業所"
      errorParam(1) = msg
      MessageBoxViewer.ShowDialog("W019", errorParam)
      Exit Sub
    End If

    ' 確認メッセージを表示
    If MessageBoxViewer.ShowDialog("W034") = DialogResult.Yes Then
      ' 削除実行
      controller.RemoveOffice(targetOffice)
      ' After deletion the grid is reloaded and its first row selected.
      UpdateOfficeList(Nothing)
    End If
  End Sub

    ''' <summary>
    ''' 選択中の事業所を印刷する
    ''' </summary>
    Private Sub DoPrint()
        Dim sheetData As ISheetDataModel = spr_Jigyosyo_Sheet1.Models.Data
        Dim officeNo As String
        ' Only the active row's office number is handed to the print form.
        Dim rowIndex As Integer = spr_Jigyosyo_Sheet1.ActiveRowIndex
        officeNo = sheetData.GetValue(rowIndex, 0).ToString()
        printForm.ShowDialog(Me, officeNo)
    End Sub

    ''' <summary>
    ''' 事業所入力データをクリアする
    ''' </summary>
    Private Sub ClearOfficeInfo()
        ' Clears every input on the form.
        ied_JigyosyoNo.Text = String.Empty
        ied_JigyosyoName.Text = String.Empty
        icmb_KijunGaitouTouKubun.SelectedIndex = -1
        ' The checkbox is cleared with its handler detached, so unchecking does not run the
        ' login-office comparison against a currentOffice that may be Nothing or belong to another
        ' office.
        RemoveHandler chk_Jijigyosyo.CheckedChanged, AddressOf chk_Jijigyosyo_CheckedChanged
        chk_Jijigyosyo.Checked = False
        AddHandler chk_Jijigyosyo.CheckedChanged, AddressOf chk_Jijigyosyo_CheckedChanged

        ' The reused address dialog and the service control are cleared as well, so nothing
        ' carries over to the next office.
        addressForm.ClearAddress()
        ctrl_OfficeServiceControl.ClearOfficeServiceInfo()
    End Sub

    ''' <summary>
    ''' すべてのコントロールの背景色を設定する
    ''' </summary>
    ''' <param name="targetColor">背景色</param>
    Private Sub SetAllControlBackColor(ByVal targetColor As Color)
        ' Only the three inputs that CheckData can mark are recoloured; CheckData resets them to
        ' white before marking a failing one pink.
        ied_JigyosyoNo.BackColor = targetColor
        ied_JigyosyoName.BackColor = targetColor
        icmb_KijunGaitouTouKubun.BackColor = targetColor
    End Sub

#End Region

#Region " 事業所情報設定 "

    ''' <summary>
    ''' 選択されている事業所情報を取得する
    ''' </summary>
    Private Sub SetOfficeData()
        ' Fetches the full office by the selected row's number and makes it currentOffice,
        ' replacing any earlier record.
        Dim selectedOffice As Office = GetSelectedOffice()
        Dim controller As OfficeLedgerController = New OfficeLedgerController()
        currentOffice = controller.GetOffice(selectedOffice.GetOfficeNo())

        SetOfficeData(currentOffice)
    End Sub

    ''' <summary>
    ''' 事業所情報を設定する
    ''' </summary>
    ''' <param name="targetOffice">事業所TO</param>
    Private Sub SetOfficeData(ByVal targetOffice As Office)
        ied_JigyosyoNo.Text = targetOffice.GetOfficeNo()
        ied_JigyosyoName.Text = targetOffice.GetOfficeName()
        ' Setting Checked raises CheckedChanged; both callers set currentOffice to targetOffice
        ' first, so an uncheck is compared against the right office.
        chk_Jijigyosyo.Checked = targetOffice.IsOwnOffice()
        ctrl_OfficeServiceControl.SetOfficeServices(targetOffice)
    
        Dim businessOfficeTypeCode As String = targetOffice.GetBusinessOfficeType()
    
        ' Selects the combo item whose stored code equals the office's type; if none matches, the
        ' previous selection remains. Selecting raises SelectedIndexChanged, which passes the code
        ' on to the service control.
        For i As Integer = 0 To icmb_KijunGaitouTouKubun.Items.Count - 1
            If businessOfficeTypeCode.Equals(DirectCast(icmb_KijunGaitouTouKubun.Items(i).SubItems(1).Value, CodeName).GetCode()) Then
                icmb_KijunGaitouTouKubun.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

#End Region

#End Region

#Region " 入力チェック処理 "

    ''' <summary>
    ''' 入力値チェックを行う
    ''' </summary>
    ''' <exception cref="InvalidDataException"></exception>
    Private Sub CheckData()
        ' 背景色を白に戻す
        SetAllControlBackColor(Color.White)
        ' Checks run in order, and the first failure throws InvalidDataException. The number is
        ' checked first: it must be present, have no half-width space, have 10 digits and be
        ' alphanumeric.
        UIDataValidator.CheckRequire(ied_JigyosyoNo)                                ' 事業所番号必須チェック
        UIDataValidator.CheckContainHalfSpace(ied_JigyosyoNo)                       ' 半角スペースチェック
        UIDataValidator.CheckDigitNumber(ied_JigyosyoNo, 10)                        ' 桁数チェック
        UIDataValidator.CheckJigyosyoNoAlphanumeric(ied_JigyosyoNo)                 ' 英数字チェック

        ' 事業所番号が"0000XXXXXX"であればエラー
        If ied_JigyosyoNo.Text.StartsWith("0000") Then
            ied_JigyosyoNo.BackColor = System.Drawing.Color.Pink()
            Throw New InvalidDataException("N009", ied_JigyosyoNo)
        End If

        ' 新規作成時のみ-事業所重複チェック
        If isNew Then
            ' The duplicate check runs only for new offices and compares against grid column 0; an
            ' existing office's number cannot be edited.
            For rowIndex As Integer = 0 To spr_Jigyosyo_Sheet1.RowCount - 1
                Dim JigyosyoNo As String = spr_Jigyosyo_Sheet1.Cells.Get(rowIndex, 0).Text
                If JigyosyoNo.Equals(ied_JigyosyoNo.Text) Then
                    ied_JigyosyoNo.BackColor = Color.Pink()
                    Throw New InvalidDataException("N010", ied_JigyosyoNo)
                End If
            Next
        End If

        UIDataValidator.CheckRequire(ied_JigyosyoName)                          ' 事業所名称必須チェック
        UIDataValidator.CheckRequire(icmb_KijunGaitouTouKubun)                  ' 事業所区分必須チェック

        ' 3・4・5桁目が"000"の場合は事業所区分の4番目の項目であることを要求する
        If ied_JigyosyoNo.Text.Substring(2, 3).Equals("000") AndAlso icmb_KijunGaitouTouKubun.SelectedIndex <> 3 Then
            Throw New InvalidDataException("W052", icmb_KijunGaitouTouKubun)
        End If

        ' 請求業務を行う場合
        If chk_Jijigyosyo.Checked Then
            ' 事業所が持つ事業所サービスが１つ以上必要
            If currentOffice.GetOfficeServices().Count = 0 Then
                Throw New InvalidDataException("N011")
            End If
        End If

        ' The selected type's code decides which ServiceKind capability every service must report.
        ' Codes "1" to "6" each map to one CanSet method, any other code skips the check, and the
        ' first service that fails throws W051 with the type name.
        Dim businessOfficeType As CodeName = DirectCast(icmb_KijunGaitouTouKubun.SelectedItem().SubItems(1).Value, CodeName)

        ' 事業所区分がサービス種類の設定に合致していない場合はエラー
        For Each service As OfficeService In currentOffice.GetOfficeServices()
            Dim kind As ServiceKind = service.GetServiceKind()

            Select Case businessOfficeType.GetCode()
                Case "1"
                    If Not kind.CanSetBusinessOfficeTypeSpecification() Then
                        Throw New InvalidDataException("W051", New String() {businessOfficeType.GetName()})
                    End If
                Case "2"
                    If Not kind.CanSetBusinessOfficeTypeStandardCorrespondence() Then
                        Throw New InvalidDataException("W051", New String() {businessOfficeType.GetName()})
                    End If
                Case "3"
                    If Not kind.CanSetBusinessOfficeTypeEquivalentService() Then
                        Throw New InvalidDataException("W051", New String() {businessOfficeType.GetName()})
                    End If
                Case "4"
                    If Not kind.CanSetBusinessOfficeTypeOthers() Then
                        Throw New InvalidDataException("W051", New String() {businessOfficeType.GetName()})
                    End If
                Case "5"
                    If Not kind.CanSetBusinessOfficeTypeRegionalSticking() Then
                        Throw New InvalidDataException("W051", New String() {businessOfficeType.GetName()})
                    End If
                Case "6"
                    If Not kind.CanSetEnterpriseOfficeTypeRegionalSticking() Then
                        Throw New InvalidDataException("W051", New String() {businessOfficeType.GetName()})
                    End If
            End Select

        Next

        ' Any service whose kind code is one of the four listed requires the office to have at
        ' least one care manager, otherwise W047 is raised.
        Dim hasCareManagerOnlyOffice As Boolean = False
        For Each service As OfficeService In currentOffice.GetOfficeServices()
            Dim kind As ServiceKind = service.GetServiceKind()
            If kind.GetServiceKindCode().Equals("43") _
                OrElse kind.GetServiceKindCode().Equals("73") _
                OrElse kind.GetServiceKindCode().Equals("75") _
                OrElse kind.GetServiceKindCode().Equals("77") Then

                hasCareManagerOnlyOffice = True
            End If
        Next

        If hasCareManagerOnlyOffice _
            AndAlso currentOffice.GetCareManagers().Count() = 0 Then

            Throw New InvalidDataException("W047")
        End If

    End Sub

    ''' <summary>
    ''' 入力値より、事業所TOを組み立てる
    ''' </summary>
    ''' <returns>事業所TO</returns>
    ''' <exception cref="InvalidDataException"></exception>
    Private Function AssembleOffice() As Office
        ' Writes the form fields into currentOffice itself and returns that same object, so any
        ' property this form does not edit stays as it was.
        currentOffice.SetOfficeNo(ied_JigyosyoNo.Text)
        currentOffice.SetBusinessOfficeType(DirectCast(icmb_KijunGaitouTouKubun.SelectedItem().SubItems(1).Value, CodeName).GetCode())

        ' コントロールからの情報取得
        currentOffice.SetOfficeName(ied_JigyosyoName.Text)
        currentOffice.SetOwnOffice(chk_Jijigyosyo.Checked)

        Return currentOffice
    End Function

#End Region

#Region " データ保存処理 "

    ''' <summary>
    ''' 事業所を登録または更新する
    ''' </summary>
    Private Sub RegistOffice()
        Dim controller As OfficeLedgerController
        ' AssembleOffice returns currentOffice, so assembledOffice and currentOffice refer to the
        ' same object.
        Dim assembledOffice As Office = AssembleOffice()
        controller = New OfficeLedgerController()
        ' A new office is registered and isNew cleared; an existing one is modified, and when it
        ' is the login office the observers are notified.
        If isNew Then
            controller.RegistOffice(currentOffice)
            isNew = False
        Else
            controller.ModifyOffice(currentOffice)
            Dim loginOffice As Office = controller.GetLoginOffice()
            If Not loginOffice Is Nothing AndAlso loginOffice.GetOfficeNo().Equals(assembledOffice.GetOfficeNo()) Then
                observable.NotifyLoginOffice()
            End If
        End If
        ' The grid is reloaded and the saved office reselected by number.
        UpdateOfficeList(currentOffice)
    End Sub

    ''' <summary>
    ''' 戻る。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        ' While editing, leaving requires Yes to C002. Either way, the menu is notified before
        ' this control is disposed.
        If editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                observable.notifyMenu()
                Me.Dispose()
            End If
        Else
            observable.notifyMenu()
            Me.Dispose()
        End If
    End Sub

#End Region

#Region " フォームイベント "

    ''' <summary>
    ''' クローズ要求された場合に処理を行う。
    ''' </summary>
    ''' <param name="e">フォームクローズイベント</param>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.doHandle

        ' Closing while editing asks C004, and No cancels the close; a close from
        ' ApplicationExitCall skips the prompt and is never cancelled.
        If editting Then
            If e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
                MessageBoxViewer.ShowDialog("C004") = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "コントロールイベント設定"

    ''' <summary>
    ''' テキストボックスがフォーカスを失った際の出来事を処理する。
    ''' </summary>
    ''' <param name="sender">イベントの発生源</param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_JigyosyoName.Leave
        ' Runs the validator's Unicode-character check on the name box whenever it loses focus,
        ' separately from CheckData.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub
#End Region

#Region " 未送信取得処理 "

    ''' <summary>
    ''' 事業所の未送信取得報メッセージを取得する
    ''' </summary>
    ''' <returns>メッセージ</returns>
    Private Function GetHasUntransmissionMessage(ByVal claimYearList As IList) As String

        ' Builds the text for W045 or W019: a "◆number：name" header, then up to nine "・month：form
        ' name" lines ordered by service month and, within a month, by slot order. "他" is appended
        ' when more than ten items were counted.
        Dim message As String = String.Empty

    ' 変数設定
    ' 　改行コード
    Dim BR As String = Environment.NewLine()

    ' 記号設定
    ' 　階層
    Dim pointMark As String = "・"
    Dim middle As String = "："
    Dim topMark As String = "◆"

    ' 表示数
    Dim count As Integer = 0
    ' count adds one for the header and one for each distinct line; it is compared with limit only
    ' at the end. For example, 12 distinct lines give a count of 13, so "他" is appended.
    Dim limit As Integer = 10

    ' Every entry is keyed by this same office, so the dictionary never holds more than one key.
    Dim selectedOffice As Office = GetSelectedOffice()

    ' 未送信一覧辞書設定
    Dim untransmission As HasUntransmission
    Dim styleName As String
    Dim serviceYmm As String
    Dim styleNo As String
    Dim listIndex As Integer = 0
    ' Entries with style "18" are filed under the slot for style "07".
    Dim replaceStyleNo As String = "18"
    Dim serviceStyleNo As String = "07"
    Dim listTypeName As String = "String"
    Dim serviceMonths As ArrayList = New ArrayList()
    Dim sortedServiceYmms As IList
    ' typeList is copied for each key as a row of placeholder strings. A slot becomes an ArrayList
    ' of lines once an entry is filed there, and slots still holding strings are skipped when the
    ' text is written.
    Dim typeList As ArrayList = New ArrayList(New String() {"03", "14", "27", "04", "15", "05", "16", "06", "17", "07", "19", "20", "21", "22", "23", "25", "12", "24", "28", "08", "09", "10", "13", ""})
    Dim _dictInPageHasUntransmission As Dictionary(Of String, ArrayList) = New Dictionary(Of String, ArrayList)
    Dim _containsServiceList As ArrayList = New ArrayList()

    ' 未送信一覧設定
    ' 　未送信分の請求年月一覧設定 
    For Each untransmission In claimYearList
      ' 未送信一覧へ事業所名称を追加
      If Not _dictInPageHasUntransmission.ContainsKey(selectedOffice.GetOfficeNo & middle & selectedOffice.GetOfficeName()) Then

        ' 帳票種類一覧を追加
        _dictInPageHasUntransmission.Add(selectedOffice.GetOfficeNo & middle & selectedOffice.GetOfficeName(), New ArrayList(typeList))

        ' 表示数をカウントする
        count = count + 1
      End If

      ' 帳票種類名を設定
      styleName = String.Empty
      ' Style "13" uses a fixed name; other styles look up their name in the master by style
      ' number and service month.
      If untransmission.GetStyleNo() = "13" Then
        styleName = "給付管理票"
      Else
        styleName = ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(untransmission.GetStyleNo(), untransmission.GetServiceMonth()).GetStyleName()
      End If

      ' 未送信月を追加
      serviceYmm = pointMark & Util.DateUtil.ToJapaneseMonth(untransmission.GetServiceMonth()) _
    & middle & styleName
      styleNo = untransmission.GetStyleNo()
      If styleNo.Equals(replaceStyleNo) Then
        styleNo = serviceStyleNo
      End If

      ' リストインデックス設定
      listIndex = typeList.IndexOf(styleNo) + 1

      ' The first entry for a slot replaces its placeholder string, or Nothing, with a new list.
      If IsNothing(_dictInPageHasUntransmission(selectedOffice.GetOfficeNo() & middle & selectedOffice.GetOfficeName())(listIndex)) _
    OrElse _dictInPageHasUntransmission(selectedOffice.GetOfficeNo() & middle & selectedOffice.GetOfficeName())(listIndex).GetType().Name.Equals(listTypeName) Then
        _dictInPageHasUntransmission(selectedOffice.GetOfficeNo() & middle & selectedOffice.GetOfficeName())(listIndex) = New ArrayList()
      End If

      DirectCast(_dictInPageHasUntransmission(selectedOffice.GetOfficeNo() & middle & selectedOffice.GetOfficeName())(listIndex), ArrayList).Add(serviceYmm)

      ' 表示数をカウントする
      If Not _containsServiceList.Contains(serviceYmm) Then
        count = count + 1
        _containsServiceList.Add(serviceYmm)
      End If

      ' Distinct service months are gathered so the text can be written month by month.
      If Not serviceMonths.Contains(untransmission.GetServiceMonth()) Then
        serviceMonths.Add(untransmission.GetServiceMonth())
      End If
    Next

    ' メッセージ設定
    ' 　初期化
    Dim no As Integer = 0
    ' The list is reused to record lines already written, so a line filed twice is written only
    ' once.
    _containsServiceList = New ArrayList()
    ' Months are sorted ascending by their own comparison.
    sortedServiceYmms = (From month In serviceMonths Select month Order By month Ascending).ToList()

    ' 　請求年月一覧よりメッセージ設定
    For Each dictKey As String In _dictInPageHasUntransmission.Keys()
      message = message & topMark & dictKey & BR

      ' The header counts toward no, leaving room for at most nine entry lines.
      no = no + 1

      ' 請求年月一覧をループ
      For Each serviceMonth As String In sortedServiceYmms
        For Each listObject As Object In _dictInPageHasUntransmission(dictKey)
          If listObject.GetType().Name.Equals(listTypeName) Then
            Continue For
          End If

          ' Slots are only read while fewer than ten lines, header included, have been written.
          If no < limit Then
            For Each serviceYmm2 As String In DirectCast(listObject, ArrayList)
              If _containsServiceList.Contains(serviceYmm2) Then
                Continue For
              End If

              ' A line is written under the month whose Japanese-format text it contains, so lines
              ' come out grouped by ascending month.
              If serviceYmm2.Contains(DateUtil.ToJapaneseMonth(serviceMonth)) Then
                message = message & serviceYmm2 & BR
                no = no + 1
                _containsServiceList.Add(serviceYmm2)

                ' Once the tenth line is written, the current slot stops, and the check at 875
                ' skips the rest.
                If no > 9 Then
                  Exit For
                End If
              End If
            Next
          End If
        Next
      Next
    Next

    ' 表示数が10を超えれば最後に他を追加
    If count > limit Then
      ' The suffix depends on count, not on how many lines were actually written.
      message = message & "他"
    End If

    ' メッセージを返却
    Return message
  End Function

#End Region


End Class
End Namespace
