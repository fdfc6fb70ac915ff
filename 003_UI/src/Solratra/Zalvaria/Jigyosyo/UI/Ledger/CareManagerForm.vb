' Edits the care managers registered to one office in a modal dialog and writes them back to the
' office only when the user confirms. The edits are made on a SortedList of copies, keyed by care
' manager number joined to commitment office number. ShowDialog must be called first, because it
' stores the office, fills the key list and draws the grid. Down validates the input area and adds
' or overwrites an entry; Up or a double-click loads the selected row for editing; Delete removes
' the selected entry. After each change the grid is redrawn from the sorted list, and the state
' field together with ied_Office decides what counts as a duplicate.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class CareManagerForm

    ''' <summary>
    ''' Insert means the input area creates a new entry with an editable number, and Editting means
    ''' a row was moved up and its number is locked.
    ''' </summary>
    Private Enum CareMasnagerFormState
        Insert
        Editting
    End Enum

    Private currentOffice As Office
    ''' <summary>
    ''' ShowDialog starts a new list, and both close paths replace it with a new list as well.
    ''' </summary>
    Private currentCareManagers As SortedList = New SortedList
    Private state As CareMasnagerFormState = CareMasnagerFormState.Insert
    ''' <summary>
    ''' Holds the commitment office number of the row loaded by SetCareManagerData, or String.Empty
    ''' otherwise, and feeds both the list key and the duplicate check.
    ''' </summary>
    Private ied_Office As String = String.Empty

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Replaces the base ShowDialog so that the office to edit is passed in, and resets the state
    ''' and input mode before showing modally.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal office As Office) As DialogResult

        state = CareMasnagerFormState.Insert
        ' 選択された事業所
        currentOffice = office
        ' 選択された事業所に登録されているケアマネージャを取得し
        ' 選択されている事業所に登録されているケアマネージャ情報を表示
        Dim careManagers As IList = office.GetCareManagers()
        ' ケアマネージャそれぞれを編集リストに追加する
        Dim careManager As CareManager
        currentCareManagers = New SortedList
        For Each careManager In careManagers
            ' As a key example, number "12345678" with office number "" gives the key "12345678".
            ' Clones are stored so that the office's own objects stay untouched until confirm.
            currentCareManagers.Add(careManager.GetCareManagerNo + careManager.GetCommitmentOfficeNo, careManager.Clone)
        Next
        ' 表示
        SetCareManagerList(careManagers)

        ' ボタン操作区分
        SetInsertMode()
        ActiveControl = ied_CareManagerNo 'フォーカス自動設定
        Return MyBase.ShowDialog(owner)

    End Function

    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        ' Input errors arrive as InvalidDataException, whose message code is shown and whose named
        ' control gets the focus back.
        Try
            ' データの入力チェック
            CheckData()

            ' 選択されているケアマネージャを新しく追加する
            Dim careManager As CareManager = AssembleCareManager()

            '               同じ番号の看護師が既にリストにいたら上書き保存
            If HasSameCareManager(careManager.GetCareManagerNo) Then
                ' In insert mode CheckData already rejects a duplicate, so this branch is reached
                ' after a row was moved up, where ied_Office makes the edited row match itself.
                ' The user must confirm the overwrite.
                If MessageBoxViewer.ShowDialog("C009") = DialogResult.No Then Exit Sub
                ' Assigning Item by an existing key replaces the entry, whereas Add would throw on
                ' that key.
                currentCareManagers.Item(careManager.GetCareManagerNo + careManager.GetCommitmentOfficeNo) = careManager
            Else
                currentCareManagers.Add(careManager.GetCareManagerNo + careManager.GetCommitmentOfficeNo, careManager)
            End If

            ' 表示を更新
            UpdateCareManagerList(careManager)
            ' Also empties ied_Office, so the next entry starts as a fresh insert.
            ClearControlData()

            ' ボタン操作区分
            SetInsertMode()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Asks before discarding unsaved input, because loading the selected row overwrites both text
    ''' boxes.
    ''' </summary>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        ' 選択されているケアマネージャ情報を入力エリアに移動する
        If Me.IsEditting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then Exit Sub
        ClearControlData()
        Me.SetCareManagerData(Me.GetSelectedCareManager)
        ' Locks the number so the key of the edited entry cannot change.
        SetUpdateMode()
        ActiveControl = ied_CareManagerName 'フォーカス自動設定
    End Sub

    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        ' 一覧から選択されたケアマネージャを削除する
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            Dim care_Manager As CareManager = GetSelectedCareManager()
            ' Uses the same key formula as ShowDialog, so the entry shown in the grid is found.
            ' Since the removed object is no longer listed, the refresh leaves row 0 selected.
            currentCareManagers.Remove((care_Manager.GetCareManagerNo + care_Manager.GetCommitmentOfficeNo))
            ' 表示を更新
            UpdateCareManagerList(care_Manager)
        End If
    End Sub

    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        ' Unsaved input in the area is dropped unless the user confirms.
        If Me.IsEditting Then
            If MessageBoxViewer.ShowDialog("C024", "ケアマネージャ情報") = DialogResult.No Then Exit Sub
        End If
        ' 選択されている事業所にいた訪問看護を外す
        Dim careManagersBeforeEdit As IList = currentOffice.GetCareManagers
        Dim care_Manager As CareManager
        Dim i As Integer

        ' The upper bound is evaluated once, so the loop runs the original count times and always
        ' takes index 0. This empties the office when RemoveCareManager shrinks the same list that
        ' GetCareManagers returned.
        For i = 0 To careManagersBeforeEdit.Count - 1
            care_Manager = CType(careManagersBeforeEdit(0), CareManager)
            currentOffice.RemoveCareManager(care_Manager)
        Next
        ' 編集中のリストにいる訪問看護を追加
        Dim careManager As CareManager
        ' Entries are added in the sorted list's key order, not in the office's original order.
        For Each careManager In currentCareManagers.GetValueList()
            currentOffice.AddCareManager(careManager)
        Next

        ' Drops the references so a later ShowDialog starts from fresh state.
        currentOffice = Nothing
        currentCareManagers = New SortedList

        ' 入力エリアクリア
        ClearControlData()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without touching the office, since every edit lived in the sorted list of copies,
    ''' which is discarded here.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        currentOffice = Nothing
        currentCareManagers = New SortedList
        ' 入力エリアクリア
        ClearControlData()

        Me.Close()
    End Sub

    ''' <summary>
    ''' Reuses the Up handler, including its unsaved-input prompt, and then cancels the event so
    ''' focus stays on the grid.
    ''' </summary>
    Private Sub spr_CareManager_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_CareManager.CellDoubleClick
        ' ヘッダ部分押下時
        If e.ColumnHeader Then
            ' Clicks on a column header do nothing.
            Exit Sub
        End If

        ' 上へ移動
        btn_Up_Click(sender, e)

        ' ダブルクリックの処理が終わった後に、入力エリアにフォーカスを移動しない
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' A single click selects a row and returns to insert mode. Cancelling the click keeps the
    ''' current selection when the user chooses to keep the unsaved input.
    ''' </summary>
    Private Sub spr_CareManager_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_CareManager.CellClick
        ' ヘッダ部分押下時
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' 入力途中ならば
        If Me.IsEditting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            ' キャンセル
            e.Cancel = True
            Exit Sub
        End If

        ' 入力エリアクリア
        ClearControlData()

        ' 押されたセルのある行の訪問看護を入力エリアに表示
        SetInsertMode()
        SelectCareManagerRow(e.Row)
    End Sub

    ''' <summary>
    ''' For example, in insert mode with only the name typed, the number is empty but the name is
    ''' not, so this returns True.
    ''' </summary>
    Private Function IsEditting() As Boolean
        If state = CareMasnagerFormState.Editting Then Return True
        If ied_CareManagerNo.Text.Equals(String.Empty) AndAlso _
            ied_CareManagerName.Text.Equals(String.Empty) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Checks run in order and the first exception stops the rest. Backgrounds are reset first so
    ''' that an earlier failure's highlight does not linger.
    ''' </summary>
    Private Sub CheckData()
        SetAllControlBackColor(System.Drawing.Color.White)

        ' ケアマネージャ番号が入力されているか
        UIDataValidator.CheckRequire(ied_CareManagerNo)
        ' ケアマネージャ番号に半角スペースが含まれていないか
        UIDataValidator.CheckContainHalfSpace(ied_CareManagerNo)
        ' ケアマネージャ番号が数値かどうか
        UIDataValidator.CheckDigitNumber(ied_CareManagerNo, 8)
        ' ケアマネージャ名が入力されているか
        UIDataValidator.CheckRequire(ied_CareManagerName)

        ' "挿入"モード中にケアマネージャ番号が既存のデータと重複していないかチェック
        If state = CareMasnagerFormState.Insert AndAlso _
            HasSameCareManager(ied_CareManagerNo.Text) Then
            ' The pink field stays marked until the next check or ClearControlData resets it to
            ' white.
            ied_CareManagerNo.BackColor = Color.Pink
            Throw New InvalidDataException("N095", ied_CareManagerNo)
        End If
    End Sub

    Private Function AssembleCareManager() As CareManager
        Dim careManager As CareManager = New CareManager(ied_CareManagerNo.Text)
        careManager.SetCareManagerName(ied_CareManagerName.Text)
        ' This is the office number of the row moved up, or empty in insert mode, not one the user typed.
        careManager.SetCommitmentOfficeNo(ied_Office)
        Return careManager
    End Function

    Private Sub SetCareManagerList(ByVal careManagers As IList)
        '   ケアマネージャの一覧表示
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_CareManager_Sheet.Models.Data
        ' Setting RowCount to 0 first drops the rows of the previous display before resizing.
        model.RowCount = 0
        model.RowCount = careManagers.Count
        Dim careManager As CareManager
        Dim i As Integer
        For i = 0 To careManagers.Count - 1
            careManager = CType(careManagers.Item(i), CareManager)
            model.SetValue(i, 0, careManager.GetCareManagerNo)
            model.SetValue(i, 1, careManager.GetCareManagerName)
            ' Column 2 holds the object itself, which GetSelectedCareManager and
            ' UpdateCareManagerList read back.
            model.SetValue(i, 2, careManager)
            ' Column 3 holds the office number that HasSameCareManager compares against
            ' ied_Office.
            model.SetValue(i, 3, careManager.GetCommitmentOfficeNo)
        Next

        ' ケアマネージャリスト数表示
        Me.lbl_Count.Text = careManagers.Count.ToString("##0") + " 名"

        ' ケアマネージャ一覧にケアマネージャーがいたら、一番最初のケアマネージャ選択状態になっておく
        If model.RowCount > 0 Then
            ' Up and Delete need a selected row, so they are enabled only when rows exist and row
            ' 0 gets selected.
            btn_Delete.Enabled = True
            btn_Up.Enabled = True
            SelectCareManagerRow(0)
        Else
            btn_Delete.Enabled = False
            btn_Up.Enabled = False
        End If
    End Sub

    Private Sub UpdateCareManagerList(ByVal careManager As CareManager)
        ' 最新の状態で、登録されている訪問看護一覧を取得し表示する
        SetCareManagerList(currentCareManagers.GetValueList)

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_CareManager_Sheet.Models.Data

        Dim i As Integer = 0
        For i = 0 To model.RowCount - 1
            ' Finds the row holding the given object so that the entry just added or edited stays
            ' selected and scrolled into view.
            If careManager.Equals(CType(model.GetValue(i, 2), CareManager)) Then
                SelectCareManagerRow(i)
                btn_Delete.Enabled = True
                btn_Up.Enabled = True
                Me.spr_CareManager.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                Exit For
            End If
        Next
    End Sub

    Private Sub SelectCareManagerRow(ByVal rowIndex As Integer)
        spr_CareManager_Sheet.ClearSelection()
        ' GetSelectedCareManager reads ActiveRowIndex, so this decides which entry Up and Delete
        ' act on.
        spr_CareManager_Sheet.ActiveRowIndex = rowIndex
        ' Highlights one row across two columns starting at column 0, which are the number and the
        ' name.
        spr_CareManager_Sheet.AddSelection(rowIndex, 0, 1, 2)
    End Sub

    Private Function HasSameCareManager(ByVal careManagerNo As String) As Boolean
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_CareManager_Sheet.Models.Data
        Dim careManagerNoData As String
        Dim careManagerCommitmentOfficeNo As String

        ' ied_Office is reset by ClearControlData. It holds the commitment office number of
        ' the row moved up, or String.Empty if none was.
        Dim commitmentOfficeNo As String = ied_Office
        Dim i As Integer = 0

        For i = 0 To model.RowCount - 1
            careManagerNoData = CStr(model.GetValue(i, 0))
            careManagerCommitmentOfficeNo = CStr(model.GetValue(i, 3))
            ' For example, number "12345678" with an empty ied_Office matches a row with that
            ' number and an empty office number, but not one with another office number.
            If careManagerNoData.Equals(careManagerNo) AndAlso
                (careManagerCommitmentOfficeNo = commitmentOfficeNo) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function GetSelectedCareManager() As CareManager
        Dim careManager As CareManager
        Dim index As Integer = Me.spr_CareManager_Sheet.ActiveRowIndex
        careManager = CType(Me.spr_CareManager_Sheet.Cells(index, 2).Value, CareManager)
        Return careManager
    End Function

    Private Sub SetCareManagerData(ByVal careManager As CareManager)
        ied_CareManagerNo.Text = careManager.GetCareManagerNo
        ied_CareManagerName.Text = careManager.GetCareManagerName
        ' Kept so that the assembled entry reuses this row's key and the duplicate check matches
        ' this row.
        ied_Office = careManager.GetCommitmentOfficeNo
    End Sub

    Private Sub ClearControlData()
        ied_CareManagerNo.Text = String.Empty
        ied_CareManagerName.Text = String.Empty
        ied_Office = String.Empty
        SetAllControlBackColor(Color.White)
    End Sub

    Private Sub SetInsertMode()
        state = CareMasnagerFormState.Insert
        ied_CareManagerNo.Enabled = True
        btn_Down.Enabled = True
        ' Delete is enabled only when the grid has rows.
        btn_Delete.Enabled = spr_CareManager_Sheet.Models.Data.RowCount > 0
    End Sub

    Private Sub SetUpdateMode()
        state = CareMasnagerFormState.Editting
        ied_CareManagerNo.Enabled = False
        btn_Down.Enabled = True
        btn_Delete.Enabled = False
    End Sub

    Public Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)
        ied_CareManagerNo.BackColor = color
        ied_CareManagerName.BackColor = color
    End Sub

    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_CareManagerName.Leave
        ' Runs only when focus leaves the name box.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

End Class
End Namespace
