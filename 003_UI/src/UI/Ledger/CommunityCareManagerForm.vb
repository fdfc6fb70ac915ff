' Lets a user maintain the care managers attached to one office in a modal dialog, keeping every
' change in a private working copy until the confirm button writes it back. ShowDialog clones the
' office's care managers into a SortedList keyed by care manager number followed by commitment
' office number, fills the office combo and the grid, then opens the form. The Down button
' validates the input fields, adds or overwrites an entry in that list and rebuilds the grid from
' it; Up and double-click load the selected row back into the fields; Delete removes the selected
' entry. Confirm empties the office's list and re-adds every working entry, while Cancel simply
' drops the copy. The state field and IsEditting decide when discarding typed input needs a
' prompt, and reference mode turns the editing controls off.
Imports CustomControl.UiCommonMethod
Imports Business.Ledger.MOffice.TO
Imports Business.Common

Namespace UI.Ledger

Public Class CommunityCareManagerForm

    ''' <summary>
    ''' ケアマネジャーフォーム状態
    ''' </summary>
    ''' <remarks></remarks>
    Private Enum CareMasnagerFormState
        ''' <summary>
        ''' Insert means the fields describe a new entry, so the number and office can be typed.
        ''' </summary>
        Insert
        ''' <summary>
        ''' Editting means a grid row was loaded into the fields, so the key fields are locked and
        ''' only the name can change.
        ''' </summary>
        Editting
    End Enum

    ''' <summary>
    ''' Office being edited; read by SetOfficeList to leave itself out of the combo, written back
    ''' only by Confirm, and set to Nothing when Confirm or Cancel closes the dialog.
    ''' </summary>
    Private currentOffice As Business.Ledger.MOffice.TO.Office

    ''' <summary>
    ''' Working copy keyed by number followed by commitment office number, e.g. "12345678" and
    ''' "0001" give the key "123456780001"; the grid is rebuilt from its values in key order, and
    ''' nothing reaches the office until Confirm.
    ''' </summary>
    Private currentCareManagers As New SortedList

    ''' <summary>
    ''' Besides ShowDialog, only SetInsertMode and SetUpdateMode change this value.
    ''' </summary>
    Private state As CareMasnagerFormState = CareMasnagerFormState.Insert

    ''' <summary>
    ''' Compared with a fixed text in SetInsertMode to decide whether the number and name labels are
    ''' marked as required.
    ''' </summary>
    Private careManagerMsg As String = String.Empty

    ''' <summary>
    ''' The grid's own vertical scroll bar, found by spr_CareManager_ScrollBar_Load and kept visible
    ''' by its VisibleChanged handler.
    ''' </summary>
    Private spr_CareManagerVsBar As VScrollBar

    ''' <summary>
    ''' Supplies IsReference, which switches the dialog to read-only; replaced by the instance
    ''' passed to ShowDialog.
    ''' </summary>
    Private strCommonInfo As New CommonInfo

    ''' <summary>
    ''' 初期処理
    ''' </summary>
    ''' <param name="owner">渡された値</param>
    ''' <param name="office">渡された値</param>
    ''' <param name="careManagerMsg">渡された値</param>
    ''' <param name="stmpCommonInfo">渡された値</param>
    ''' <returns>詳細編集画面</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal office As Business.Ledger.MOffice.TO.Office, ByVal careManagerMsg As String, ByVal stmpCommonInfo As CommonInfo) As System.Windows.Forms.DialogResult
        ' Per-call state is reset first so a form instance shown again does not carry entries or
        ' mode from an earlier call.
        state = CareMasnagerFormState.Insert
        currentCareManagers = New SortedList
        strCommonInfo = stmpCommonInfo
        ' 事業所情報を設定
        currentOffice = office

        ' 委託先一覧取得し、設定
        Dim careManagers As IList = office.GetCareManagers()
        ' Entries are cloned so edits to the working list leave the office's own objects untouched
        ' until Confirm; SortedList.Add throws ArgumentException if two entries produce the same
        ' key.
        For Each careManager As CareManager In careManagers
            currentCareManagers.Add(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo(), careManager.Clone())
        Next
        ' ケアマネジャーが必要なサービスが存在するか設定
        Me.careManagerMsg = careManagerMsg

        ' 委託先、ケアマネジャー一覧設定
        SetOfficeList()
        ' The grid is first filled from the office's own list in its stored order; every later
        ' refresh comes from currentCareManagers in key order.
        SetCareManagerList(careManagers)

        ' 新規入力モード
        SetInsertMode()

        ' 初期項目設定
        ActiveControl = Me.ied_CareManagerNo

        ' In reference mode nothing can be added, deleted or confirmed, so the office's list is
        ' left unchanged when the dialog closes.
        If strCommonInfo.IsReference Then
            grp_CareManagerInfo.Enabled = False
            btn_Down.Enabled = False
            btn_Delete.Enabled = False
            btn_Kakutei.Visible = False
        End If


        ' All setup above runs before the form is shown, so the Load handler already sees a filled
        ' grid when it adjusts the scroll bar.
        Return MyBase.ShowDialog(owner)
    End Function

    #Region "イベント処理"

    ''' <summary>
    ''' 空のデータを一覧に追加するボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        ' CheckData throws InvalidDataException for a duplicate in insert mode before any change
        ' to the working list; the first catch below shows its code and focuses the control it
        ' carries.
        Try
            ' チェック処理を行う
            CheckData()

            ' 画面入力に入力したデータを事業所に追加する。
            Dim careManager As CareManager = AssembleCareManager()
            ' 事業所と同じケアマネジャーが存在する場合、事業所の情報を更新する。
            If HasSameCareManager(careManager.GetCareManagerNo()) Then
                ' 上書き確認メッセージの表示
                If CustomControl.MessageBoxViewer.ShowDialog("QKC009") = Windows.Forms.DialogResult.No Then
                    ' Answering No keeps the fields and the current mode, so the user can go on
                    ' editing.
                    Return
                End If
                ' A match only gets this far in edit mode, since CheckData rejects it in insert
                ' mode; the number and office are then locked, so the key equals the loaded row's
                ' key and the indexer replaces that entry.
                currentCareManagers(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo()) = careManager
            Else
                ' 存在しない場合、事業所に追加する。
                currentCareManagers.Add(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo(), careManager)
            End If

            ' ケアマネジャー一覧を更新する
            UpdateCareManagerList(careManager)

            ' 画面をクリアする
            ClearControlData()

            ' 新規入力状態にする
            SetInsertMode()

        Catch ex As InvalidDataException
            'エラーメッセージ表示
            CustomControl.MessageBoxViewer.ShowDialog(ex.GetCode)

            'エラー時、項目にフォーカスをセットする
            If Not ex.GetControl Is Nothing Then
                ' For a duplicate, CheckData passes the number field here after painting it and
                ' the office combo pink.
                ex.GetControl.Focus()
            End If

        Catch ex As Business.BusinessException
            'エラーメッセージ表示
            CustomControl.MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 選択したデータを画面入力に設定するボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        ' 編集状態の場合
        If IsEditting() Then
            ' 上書き確認メッセージを表示する
            ' 参照の場合、上書き確認メッセージを表示しない
            If strCommonInfo.IsReference Then
            ElseIf CustomControl.MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.No Then
                ' In reference mode the empty branch skips the prompt; otherwise No keeps the
                ' typed input and the current mode.
                Return
            End If
        End If

        ' 画面をクリアする
        ClearControlData()

        ' 選択したデータを画面に設定する
        SetCareManagerData(GetSelectedCareManager())

        ' 編集状態にする
        SetUpdateMode()

        ' 初期項目設定
        ActiveControl = Me.ied_CareManagerName
    End Sub

    ''' <summary>
    ''' 選択したデータを削除するボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        ' 削除確認メッセージを表示する
        If CustomControl.MessageBoxViewer.ShowDialog("QKC003") = Windows.Forms.DialogResult.Yes Then

            ' 選択したデータを取得する
            Dim careManager As CareManager = GetSelectedCareManager()

            ' 一覧から選択したデータを削除する
            currentCareManagers.Remove(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo())

            ' ケアマネジャー一覧を更新する
            UpdateCareManagerList(careManager)
        End If
    End Sub

    ''' <summary>
    ''' 画面入力の確定ボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        ' 編集状態の場合
        If IsEditting() Then
            ' 上書き確認メッセージを表示する
            If CustomControl.MessageBoxViewer.ShowDialog("QKC024", New String() {"ケアマネージャ情報"}) = Windows.Forms.DialogResult.No Then
                ' The prompt appears only when fields hold input or a row is loaded; that input is
                ' not saved here, only entries already moved into the list with the Down button.
                Return
            End If
        End If

        ' 確定ボタンを押したら、画面にあるから一覧に登録する
        ' 削除してから、追加する
        Dim careManagers As IList = currentOffice.GetCareManagers()
        ' The count is taken once before the loop and item 0 is read on every pass, so this relies
        ' on each RemoveCareManager call taking that first item out of the list returned by
        ' GetCareManagers.
        For index As Integer = 0 To careManagers.Count - 1
            Dim careManager As CareManager = careManagers(0)
            ' 削除する
            currentOffice.RemoveCareManager(careManager)
        Next

        ' 一覧にある内容をOfficeに追加
        For Each careManager As CareManager In currentCareManagers.GetValueList
            ' 追加する
            currentOffice.AddCareManager(careManager)
        Next

        ' オフェス情報、ケアマネジャー一覧をクリアする
        currentOffice = Nothing
        ' The office now holds the working entries in key order; clearing the references
        ' afterwards keeps a reused form from touching this office again.
        currentCareManagers = New SortedList

        ' 画面をクリアする
        ClearControlData()

        ' 画面を閉じる
        Close()
    End Sub

    ''' <summary>
    ''' キャンセルボタンクリックイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        ' オフェス情報、ケアマネジャー一覧をクリアする
        currentOffice = Nothing
        ' Only currentCareManagers was ever changed, so dropping it leaves the office's care
        ' managers as they were before ShowDialog.
        currentCareManagers = New SortedList

        ' 画面をクリアする
        ClearControlData()

        ' 画面を閉じる
        Close()
    End Sub

    ''' <summary>
    ''' スプレッドダブルクリックイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_CareManager.CellDoubleClick
        ' 行指定がない場合、処理を行わない。
        If e.RowIndex = -1 Then
            ' RowIndex is -1 for the column header row.
            Return
        End If

        ' かえりみ入力する
        spr_CareManager.Rows(e.RowIndex).Cells(0).Selected = True
        ' Reuses the Up button logic, including its discard prompt, after making the clicked row
        ' the selected one.
        btn_Up_Click(sender, e)
    End Sub

    ''' <summary>
    ''' スプレッドの行が切り替わる時最終行計算処理を行う
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_CareManager.RowValidating
        ' スプレッドにフォーカスがある場合以外は処理を行わず抜ける
        If Me.ActiveControl Is Nothing OrElse Me.ActiveControl.Name <> Me.spr_CareManager.Name Then
            ' Limits the discard prompt and field clearing to row changes made while the grid has
            ' focus, not while the user works in the input fields.
            Return
        End If

        ' データ指定がない場合、処理を行わない。
        If e.RowIndex = -1 Then
            ' With no row index, no rows or no selection there is nothing to leave, so the input
            ' is kept.
            Return
        ElseIf spr_CareManager.RowCount = 0 Then
            Return
        ElseIf spr_CareManager.SelectedRows.Count = 0 Then
            Return
        End If

        ' 編集中の場合
        If IsEditting() Then
            ' 上書き確認メッセージを表示する
            If Not strCommonInfo.IsReference AndAlso CustomControl.MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.No Then
                ' Cancelling the validation keeps the current row, so the typed input and the grid
                ' position stay in step.
                e.Cancel = True
                Return
            End If
        End If

        ' 画面をクリアする
        ClearControlData()
        ' 新規入力状態にする
        SetInsertMode()
        ' Selects the row index this event reports, after the fields were cleared and insert mode
        ' restored.
        SelectCareManagerRow(e.RowIndex)
    End Sub

    ''' <summary>
    ''' コンボボックスキーダウンイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub icmb_Office_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Office.KeyDown
        ' deleteキー押下時コンボボックスのテキストを削除する
        If e.KeyCode = System.Windows.Forms.Keys.Delete Then
            ' Index -1 leaves SelectedItem empty, which AssembleCareManager and HasSameCareManager
            ' treat as no commitment office.
            icmb_Office.SelectedIndex = -1
        End If
    End Sub

    #End Region

    #Region "メソッド"

    ''' <summary>
    ''' 画面入力状態を返す。
    ''' </summary>
    ''' <returns>True:入力状態　False:未入力状態</returns>
    ''' <remarks></remarks>
    Private Function IsEditting() As Boolean
        ' 編集状態の場合、True
        If state = CareMasnagerFormState.Editting Then
            ' A loaded row counts as editing even if every field was emptied.
            Return True
        End If

        ' 入力されている場合
        If Me.ied_CareManagerNo.Text.Equals(String.Empty) AndAlso Me.ied_CareManagerName.Text.Equals(String.Empty) AndAlso Me.icmb_Office.Text.Equals(String.Empty) Then
            ' In insert mode any text in the number, name or office combo counts as input; e.g. a
            ' name typed alone makes this return True and triggers the discard prompts.
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckData()
        ' チェック前にコントロールの背景色を元に戻す
        SetAllControlBackColor(Color.White)

        ' ケアマネージャー番号は必須入力である
        UIDataValidator.CheckRequire(Me.ied_CareManagerNo)

        ' ケアマネージャー番号に半角スペースを入れない
        UIDataValidator.CheckContainHalfSpace(Me.ied_CareManagerNo)

        ' ケアマネージャー番号は半角数字8桁を許す
        UIDataValidator.CheckDigitNumber(Me.ied_CareManagerNo, 8)

        ' ケアマネージャー氏名は必須入力である
        UIDataValidator.CheckRequire(Me.ied_CareManagerName)

        ' 新規入力状態の場合、既存のケアマネージャーが存在するかチェックする。
        If Me.state = CareMasnagerFormState.Insert AndAlso HasSameCareManager(Me.ied_CareManagerNo.Text) Then
            ' A duplicate is the same number with the same selected office, since
            ' HasSameCareManager compares both; the same number with another office is accepted,
            ' and edit mode skips this check because the loaded row would always match itself.
            Me.ied_CareManagerNo.BackColor = Color.Pink
            Me.icmb_Office.BackColor = System.Drawing.Color.Pink
            ' Background colors were reset to white at the start, so only the fields of the latest
            ' failure stay pink.
            Throw New InvalidDataException("WKN095", Me.ied_CareManagerNo)
        End If
    End Sub

    ''' <summary>
    ''' 入力情報からケアマネージャーを組み立てる
    ''' </summary>
    ''' <returns>ケアマネージャーインスタンス</returns>
    ''' <remarks></remarks>
    Private Function AssembleCareManager() As CareManager
        ' Builds a new object from the fields rather than changing the selected one, so an
        ' overwrite in btn_Down_Click replaces the entry in the working list.
        Dim careManager As New Business.Ledger.MOffice.TO.CareManager(Me.ied_CareManagerNo.Text)
        careManager.SetCareManagerName(Me.ied_CareManagerName.Text)
        '「未設定」が選ばれている場合、委託先の設定は行わない
        If Not String.IsNullOrEmpty(Me.icmb_Office.SelectedItem) Then
            ' Index 0 is the empty entry and -1 means nothing is selected; both leave SelectedItem
            ' empty, so the commitment office is only set for a real office, whose object sits in
            ' SubItems under the same index.
            Dim office As Business.Ledger.MOffice.TO.Office = Me.icmb_Office.SubItems(Me.icmb_Office.SelectedIndex)
            careManager.SetCommitmentOfficeNo(office.GetOfficeNo())
        End If
        Return careManager
    End Function

    ''' <summary>
    ''' 委託先一覧を設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOfficeList()
        Dim controller As New Controller.Ledger.OfficeLedgerController
        Dim offices As IList = controller.GetOffices()

        ' Items and SubItems are rebuilt together so the index of each display text is also the
        ' SubItems key of its Office.
        Me.icmb_Office.Clear()
        Me.icmb_Office.SelectedIndex = -1
        ' 空を一番先頭に設定
        Me.icmb_Office.Items.Add(String.Empty)
        ' Index 0 pairs the empty text with an empty string, which is why loops that cast SubItems
        ' to Office start at 1.
        Me.icmb_Office.SubItems.Add(0, String.Empty)

        For Each office As Business.Ledger.MOffice.TO.Office In offices
            ' 事業所以外を設定する。
            If Not office.Equals(currentOffice) Then
                ' The edited office is left out so it cannot be chosen as its own commitment
                ' office; the text is number, a full-width colon, then name.
                Dim officeString As String = office.GetOfficeNo() + "：" + office.GetOfficeName()
                ' Items.Add returns the new index, used as the SubItems key to keep both
                ' collections aligned.
                Dim index As Integer = Me.icmb_Office.Items.Add(officeString)
                Me.icmb_Office.SubItems.Add(index, office)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 一覧を設定する
    ''' </summary>
    ''' <param name="careManagers">設定するケアマネージャーリスト</param>
    ''' <remarks></remarks>
    Private Sub SetCareManagerList(ByVal careManagers As IList)
        ' Setting RowCount to 0 first discards every old row before the new count is applied.
        Me.spr_CareManager.RowCount = 0
        Me.spr_CareManager.RowCount = careManagers.Count
        For index As Integer = 0 To careManagers.Count - 1
            Dim careManager As CareManager = careManagers(index)
            ' Columns 0 to 2 show number, name and commitment office number; column 3 holds the
            ' object itself for GetSelectedCareManager and UpdateCareManagerList.
            Me.spr_CareManager.Rows(index).Cells(0).Value = careManager.GetCareManagerNo()
            Me.spr_CareManager.Rows(index).Cells(1).Value = careManager.GetCareManagerName()
            Me.spr_CareManager.Rows(index).Cells(2).Value = careManager.GetCommitmentOfficeNo()
            Me.spr_CareManager.Rows(index).Cells(3).Value = careManager
        Next

        'レコード数を表示
        Me.lbl_Count.Text = careManagers.Count.ToString("##0") + " 名"

        ' The count label uses "##0", so an empty list still shows 0. With rows, the first row is
        ' selected so Up and Delete have a target; with none, both buttons are off.
        If spr_CareManager.RowCount > 0 Then
            Me.btn_Delete.Enabled = True
            btn_Up.Enabled = True
            SelectCareManagerRow(0)
        Else
            Me.btn_Delete.Enabled = False
            btn_Up.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ケアマネージャーリストを更新する
    ''' </summary>
    ''' <param name="iCareManager">更新するケアマネージャー</param>
    ''' <remarks></remarks>
    Private Sub UpdateCareManagerList(ByVal iCareManager As Business.Ledger.MOffice.TO.CareManager)

        ' ケアマネージャーリストを設定する
        SetCareManagerList(currentCareManagers.GetValueList)
        ' ケアマネージャー選択処理
        For i As Integer = 0 To Me.spr_CareManager.RowCount - 1
            ' The rebuilt grid is searched for the entry just added, overwritten or deleted; after
            ' a delete nothing matches and the first row stays selected from SetCareManagerList.
            Dim careManager As Business.Ledger.MOffice.TO.CareManager = DirectCast(Me.spr_CareManager.Rows(i).Cells(3).Value, Business.Ledger.MOffice.TO.CareManager)
            If iCareManager.GetCareManagerNo.Equals(careManager.GetCareManagerNo) _
            AndAlso iCareManager.GetCommitmentOfficeNo = careManager.GetCommitmentOfficeNo Then
                ' ケアマネージャーリストの該当行を選択状態にする
                SelectCareManagerRow(i)

                btn_Delete.Enabled = True
                btn_Up.Enabled = True

                '＜1.0.1.1＞スプレッドの選択行を表示する
                Me.spr_CareManager.Rows(i).Cells(0).Selected = True
                ' Scrolling makes the matched row the top visible row, so a new entry is on screen
                ' even in a long list.
                Me.spr_CareManager.FirstDisplayedScrollingRowIndex = i
                Exit For
            End If
        Next

        '＜1.0.1.1＞スプレッドのスクロールバーのValueChangedイベントを起動する
        spr_CareManager_ScrollBar_Load(Me.spr_CareManager)

    End Sub

    ''' <summary>
    ''' ケアマネージャー一覧を選択する
    ''' </summary>
    ''' <param name="rowIndex">選択する行index</param>
    ''' <remarks></remarks>
    Private Sub SelectCareManagerRow(ByVal rowIndex As Integer)
        ' Clearing first leaves exactly one selected row, which GetSelectedCareManager reads
        ' through SelectedRows(0).
        spr_CareManager.ClearSelection()
        spr_CareManager.Rows(rowIndex).[Selected] = True
    End Sub

    ''' <summary>
    ''' 指定したケアマネージャー番号をもつケアマネージャーが現在一覧の中に存在するかどうかを返す
    ''' </summary>
    ''' <param name="careManagerNo">指定するケアマネージャー番号</param>
    ''' <returns>存在する場合、True;存在しない場合、False</returns>
    ''' <remarks></remarks>
    Private Function HasSameCareManager(ByVal careManagerNo As String) As Boolean
        Dim tmpCommitmentOfficeNo As String
        Dim iCommitmentOfficeNo As String

        '「未設定」が選ばれている場合、委託先の設定は行わない
        If Not String.IsNullOrEmpty(Me.icmb_Office.SelectedItem) Then
            ' The office half of the key comes from the combo's current selection, not a
            ' parameter, so callers must check while the fields still hold the entry being tested.
            iCommitmentOfficeNo = DirectCast(Me.icmb_Office.SubItems.Item(Me.icmb_Office.SelectedIndex), Business.Ledger.MOffice.TO.Office).GetOfficeNo
        Else
            iCommitmentOfficeNo = String.Empty
        End If
        ' ケアマネージャーリストにイベント
        For i As Integer = 0 To Me.spr_CareManager.RowCount - 1
            ' The grid, not currentCareManagers, is scanned, so the result reflects the working
            ' list only after SetCareManagerList has mirrored it.
            Dim tmpCareManaberNo As String = CStr(Me.spr_CareManager.Rows(i).Cells(0).Value)
            tmpCommitmentOfficeNo = CStr(Me.spr_CareManager.Rows(i).Cells(2).Value)
            ' VB string = treats Nothing and an empty string as equal, so a row without a
            ' commitment office matches an empty combo; e.g. number "12345678" with no office
            ' selected matches a row showing "12345678" and a blank office.
            If tmpCareManaberNo.Equals(careManagerNo) AndAlso tmpCommitmentOfficeNo = iCommitmentOfficeNo Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 選択したケアマネージャーを取得する
    ''' </summary>
    ''' <returns>ケアマネージャー</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedCareManager() As CareManager
        ' Needs a selected row, since SelectedRows.Item(0) on an empty selection throws; the
        ' object stored in column 3 of that row is returned.
        Dim selectIndex As Integer = spr_CareManager.SelectedRows.Item(0).Index
        Return spr_CareManager.Rows(selectIndex).Cells(3).Value
    End Function

    ''' <summary>
    ''' ケアマネージャーデータを画面に設定する
    ''' </summary>
    ''' <param name="careManager">設定するケアマネージャー</param>
    ''' <remarks></remarks>
    Private Sub SetCareManagerData(ByVal careManager As CareManager)
        ' The combo is expected to be cleared beforehand, as btn_Up_Click does, so an office that
        ' matches nothing leaves it at -1.
        ied_CareManagerNo.Text = careManager.GetCareManagerNo
        ied_CareManagerName.Text = careManager.GetCareManagerName

        ' 委託先を設定する
        For i As Integer = 1 To icmb_Office.Items.Count - 1
            ' Starts at 1 because SubItems(0) is the empty string placeholder, which DirectCast to
            ' Office would reject; the first office with the same number is selected.
            If DirectCast(icmb_Office.SubItems.Item(i), Business.Ledger.MOffice.TO.Office).GetOfficeNo.Equals(careManager.GetCommitmentOfficeNo) Then
                icmb_Office.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    '画面をクリアする
    Private Sub ClearControlData()
        ' Clears the three input fields and their colors but not the state; callers set insert or
        ' edit mode afterwards.
        ied_CareManagerNo.Text = String.Empty
        ied_CareManagerName.Text = String.Empty
        icmb_Office.SelectedIndex = -1

        ' 背景色クリア
        SetAllControlBackColor(Color.White)

    End Sub

    ' 新規入力状態の場合、画面設定処理を行う  
    Private Sub SetInsertMode()

        '状態設定
        state = CareMasnagerFormState.Insert

        ' Reference mode keeps the number, office and both buttons off; otherwise Delete depends
        ' on whether the grid has rows.
        If Me.strCommonInfo.IsReference = True Then
            Me.ied_CareManagerNo.Enabled = False
            Me.btn_Down.Enabled = False
            Me.icmb_Office.Enabled = False
            Me.btn_Delete.Enabled = False
        Else
            '活性・非活性設定
            Me.ied_CareManagerNo.Enabled = True
            Me.btn_Down.Enabled = True
            Me.icmb_Office.Enabled = True

            If spr_CareManager.RowCount > 0 Then
                Me.btn_Delete.Enabled = True
            Else
                Me.btn_Delete.Enabled = False
            End If

        End If

        ' コンボボックス背景色を白へ
        SetComboBoxBackColor(Color.White, Me.icmb_Office)

        '必須項目設定
        If Me.careManagerMsg.Equals("ケアマネジャーの設定は不要です") OrElse Me.strCommonInfo.IsReference() = True Then
            '必須項目の背景色・フォントを削除
            Me.lbl_CareManagerNo.BackColor = Color.FromArgb(192, 255, 255)
            ' Light cyan with a regular font shows the field as not required, used when the
            ' message text says no care manager is needed or in reference mode.
            Me.lbl_CareManagerNo.Font = New Font("ＭＳ ゴシック", 9.75)

            Me.lbl_CareManagerName.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_CareManagerName.Font = New Font("ＭＳ ゴシック", 9.75)

        Else
            '必須項目の背景色・フォントを追加
            Me.lbl_CareManagerNo.BackColor = Color.Lime
            ' Lime with a bold font marks the number and name as required inputs.
            Me.lbl_CareManagerNo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

            Me.lbl_CareManagerName.BackColor = Color.Lime
            Me.lbl_CareManagerName.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

        End If
    End Sub

    ' 選択行情報を画面に表示後、編集状態の場合、画面設定処理を行う
    Private Sub SetUpdateMode()

        '状態設定
        state = CareMasnagerFormState.Editting

        'ケアマネジャー番号は非活性
        Me.ied_CareManagerNo.Enabled = False

        ' The number and office form the entry's key, so both stay locked while editing and only
        ' the name remains open; in reference mode the buttons are off as well.
        If Me.strCommonInfo.IsReference = True Then
            Me.btn_Down.Enabled = False
            Me.btn_Delete.Enabled = False
            Me.icmb_Office.Enabled = False

            '必須項目の背景色・フォントを削除
            Me.lbl_CareManagerNo.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_CareManagerNo.Font = New Font("ＭＳ ゴシック", 9.75)

            Me.lbl_CareManagerName.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_CareManagerName.Font = New Font("ＭＳ ゴシック", 9.75)
        Else
            '活性・非活性設定
            Me.btn_Down.Enabled = True
            ' Delete is off while a row is loaded into the fields, and Down acts as save for the
            ' edited name.
            Me.btn_Delete.Enabled = False
            Me.icmb_Office.Enabled = False

            '必須項目の背景色・フォントを削除
            Me.lbl_CareManagerNo.BackColor = Color.FromArgb(192, 255, 255)
            ' Only the name label is marked required in edit mode, since the number can no longer
            ' be typed.
            Me.lbl_CareManagerNo.Font = New Font("ＭＳ ゴシック", 9.75)

            '必須項目の背景色・フォントを追加
            Me.lbl_CareManagerName.BackColor = Color.Lime
            Me.lbl_CareManagerName.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        End If
        ' コンボボックス背景色を白へ
        SetComboBoxBackColor(Color.White, Me.icmb_Office)

    End Sub

    ''' <summary>
    ''' 入力コントロール背景色の設定を行う
    ''' </summary>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)

        ' 背景色設定
        Me.ied_CareManagerNo.BackColor = color
        Me.ied_CareManagerName.BackColor = color
        ' Goes through SetComboBoxBackColor so a disabled combo keeps the system control color
        ' instead of the requested one.
        SetComboBoxBackColor(color, Me.icmb_Office)

    End Sub

    #End Region

#Region "コントロールイベント"
    ''' <summary>
    ''' フォーカスが外れた時、文字列中に機種依存文字チェック処理を行う
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ied_CareManagerName.Leave
        '入力ノルマの機種依存文字チェック処理をコールする
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

#End Region

    ''' <summary>
    ''' 縦スクロールバー制御処理
    ''' </summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Scans the grid's child controls for its vertical scroll bar and stops at the first one
        ' found.
        For Each ctl As Control In datagrid.Controls
            If TypeOf ctl Is VScrollBar Then
                spr_CareManagerVsBar = CType(ctl, VScrollBar)
                RemoveHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged
                ' Removing before adding keeps a single subscription even though this runs on load
                ' and after every list update.
                AddHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged

                '強制的にValueChangeを一回走らして、指定したプロパティーが設定できない現象を解消する
                spr_CareManagerVsBar.Visible = True
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' 縦スクロールバー Visibleプロパティ変化後処理
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' The handler unsubscribes while it moves and shows the bar, so its own Show call does not
        ' re-enter it, and subscribes again at the end.
        RemoveHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged

        If spr_CareManagerVsBar.Visible = False Then
            Dim topborder As Integer = 2

            ' When the grid hides the bar, it is placed against the right edge inside the client
            ' area, one pixel in from the side and top, and shown again; e.g. a 300-pixel wide
            ' client and a 17-pixel bar give x = 282.
            spr_CareManagerVsBar.Location = New Point(spr_CareManager.ClientRectangle.Width - spr_CareManagerVsBar.Width - 1, 1)
            ' Height is the client height less topborder, 2 pixels, so a 200-pixel client gives a
            ' 198-pixel bar.
            spr_CareManagerVsBar.Size = New Size(spr_CareManagerVsBar.Width, spr_CareManager.ClientRectangle.Height - topborder)

            spr_CareManagerVsBar.Show()
        End If

        AddHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged

    End Sub

    ''' <summary>
    ''' フォームロードイベント
    ''' </summary>
    ''' <param name="sender">渡された値</param>
    ''' <param name="e">渡された値</param>
    ''' <remarks></remarks>
    Private Sub CommunityCareManagerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load runs after ShowDialog filled the grid, so the scroll bar is adjusted once the rows
        ' exist.
        spr_CareManager_ScrollBar_Load(Me.spr_CareManager)
    End Sub

    ''' <summary>
    ''' Selects the first cell of a clicked data row; header clicks, with RowIndex -1, are ignored.
    ''' </summary>
    Private Sub spr_CareManager_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_CareManager.CellClick

        ' 行指定がない場合、処理を行わない。
        If e.RowIndex = -1 Then
            Return
        End If

        'クリックした行にフォーカスを設定する
        spr_CareManager.Rows(e.RowIndex).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' Applies the requested color only to an enabled combo; a disabled one gets
    ''' SystemColors.Control, so enabling changes must run before this call to get the right color.
    ''' </summary>
    Private Sub SetComboBoxBackColor(ByVal color As Drawing.Color, ByVal ComboBox As CustomControl.CustomComboBox)

        If ComboBox.Enabled = True Then
            'コンボボックス背景色　指定色
            ComboBox.BackColor = color

        Else
            'コンボボックス背景色　Systemカラー(SystemColors.Control)
            ComboBox.BackColor = System.Drawing.SystemColors.Control

        End If

    End Sub
End Class
End Namespace
