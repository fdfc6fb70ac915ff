' A modal dialog that edits the list of care managers belonging to one office on a working copy,
' and writes the list back to the office only when it is confirmed. ShowDialog loads the office's
' care managers into a SortedList keyed by care manager number followed by office number, fills
' the office combo and the grid, and starts in insert mode. The add, take-out and delete buttons
' change only that SortedList and then rebuild the grid from it. The grid is what
' HasSameCareManager and GetSelectedCareManager read. btn_Kakutei_Click replaces the office's care
' managers with the list's values, while cancel drops the copy.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.UI

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class CommunityCareManagerForm

    ''' <summary>
    ''' The office being edited. It is set by ShowDialog and cleared on confirm or cancel, so it is
    ''' only valid while the dialog is open.
    ''' </summary>
    Private currentOffice As Office
    ''' <summary>
    ''' Working list keyed by number then office number. For example, "12345678" with office "0001"
    ''' gives the key "123456780001". Values come back in key order, which fixes the grid order and
    ''' the order in which they are added to the office.
    ''' </summary>
    Private currentCareManagers As SortedList = New SortedList()
    ''' <summary>
    ''' Insert allows a new number and office; Editting locks both because together they make the
    ''' list key.
    ''' </summary>
    Private state As CareMasnagerFormState = CareMasnagerFormState.Insert

    ''' <summary>
    ''' IsEditting and CheckData branch on this.
    ''' </summary>
    Private Enum CareMasnagerFormState
        Insert
        Editting
    End Enum

    ''' <summary>
    ''' 引数で指定された事業所に所属するケアマネジャーを表示します。
    ''' </summary>
    ''' <param name="owner"></param>
    ''' <param name="office"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal office As Office) As DialogResult
        ' Resetting every field here lets the same form instance be shown again for another
        ' office.
        state = CareMasnagerFormState.Insert
        currentCareManagers = New SortedList()
        currentOffice = office
        Dim careManagers As IList = office.GetCareManagers()
        For Each careManager As CareManager In careManagers
            ' Clones are stored, so edits never reach the office's own objects before
            ' confirmation.
            currentCareManagers.Add(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo(), careManager.Clone())
        Next

        ' The office list must be built before the grid, because SelectCareManagerRow and later
        ' lookups read the combo's stored Office objects.
        SetOfficeList()
        SetCareManagerList(careManagers)
        SetInsertMode()
        Me.ActiveControl = ied_CareManagerNo

        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' ケアマネジャーリストへケアマネジャー情報を追加する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        Try
            CheckData()
            ' 検証OKの場合ケアマネジャー情報をセットする
            Dim careManager As CareManager = AssembleCareManager()
#Region "ケアマネジャーチェック"
            ' In insert mode CheckData has already rejected a matching number and office, so this
            ' branch is reached when saving an edited row, whose locked number and office match
            ' its own row.
            If Me.HasSameCareManager(careManager.GetCareManagerNo()) Then
                If MessageBoxViewer.ShowDialog("C009") = Windows.Forms.DialogResult.No Then
                    Return
                End If

                ' Replaces the entry under the same key with the newly assembled object.
                Me.currentCareManagers(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo()) = careManager
            Else
                ' Add relies on the checks above having found no row with this number and office.
                Me.currentCareManagers.Add(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo(), careManager)
            End If
#End Region
            ' Rebuilds the grid and reselects the saved row, then empties the inputs for the next
            ' entry.
            UpdateCareManagerList(careManager)
            ClearControlData()
            SetInsertMode()

        Catch ex As InvalidDataException
            ' The exception carries a message code and, if set, the control to focus.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' ケアマネジャーリストからケアマネジャー一覧へケアマネジャー情報を取り出す。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        ' Asks before discarding anything typed in insert mode, or an edit in progress.
        If IsEditting() Then
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If
        ClearControlData()
        ' Loads the row at the grid's active index into the inputs.
        SetCareManagerData(GetSelectedCareManager)
        SetUpdateMode()
        Me.ActiveControl = ied_CareManagerName
    End Sub

    ''' <summary>
    ''' ケアマネジャーリストからケアマネジャー情報を削除する。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If MessageBoxViewer.ShowDialog("C003") = Windows.Forms.DialogResult.Yes Then
            Dim careManager As CareManager = GetSelectedCareManager()
            ' Removes by the same number-plus-office key used when adding. The inputs and mode are
            ' left unchanged.
            Me.currentCareManagers.Remove(careManager.GetCareManagerNo() + careManager.GetCommitmentOfficeNo())
            ' No row matches a deleted manager, so the selection stays on row 0 set by
            ' SetCareManagerList.
            UpdateCareManagerList(careManager)
        End If
    End Sub

    ''' <summary>
    ''' 事業所にケアマネジャー設定を行う。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        If IsEditting() Then
            If MessageBoxViewer.ShowDialog("C024", New String() {"ケアマネージャ情報"}) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        ' The office's list is emptied first so that only the working list's contents remain
        ' afterwards.
        Dim careManagers As IList = currentOffice.GetCareManagers()
        For i As Integer = 0 To careManagers.Count - 1
            ' Each pass reads element 0 rather than element i, and the pass count is fixed from
            ' the starting size. Where removal shrinks this list, no entry is skipped.
            Dim careManager As CareManager = careManagers(0)
            currentOffice.RemoveCareManager(careManager)
        Next
        ' Added in SortedList key order.
        For Each careManager As CareManager In Me.currentCareManagers.GetValueList()
            currentOffice.AddCareManager(careManager)
        Next
        currentOffice = Nothing
        currentCareManagers = New SortedList()
        ClearControlData()
        Me.Close()
    End Sub

    ''' <summary>
    ''' ケアマネジャー設定画面を閉じる。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Nothing is written back, because all changes lived in the working list.
        currentOffice = Nothing
        currentCareManagers = New SortedList()
        ClearControlData()
        Me.Close()
    End Sub

    Private Sub spr_CareManager_CellDoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_CareManager.CellDoubleClick
        If e.ColumnHeader Then Return
        ' A double click acts like the take-out button; cancelling the event stops the grid's own
        ' double-click handling.
        btn_Up_Click(sender, e)
        e.Cancel = True
    End Sub

    Private Sub spr_CareManager_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_CareManager.CellClick
        If e.ColumnHeader Then Return
        ' Answering No cancels the click, so the active row stays and the inputs are kept.
        If IsEditting() Then
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.No Then
                e.Cancel = True
                Return ' Do nothing
            End If
        End If
        ClearControlData()
        SetInsertMode()
        ' The clicked row becomes active, which is the row btn_Up_Click and btn_Delete_Click act
        ' on.
        SelectCareManagerRow(e.Row)
    End Sub

#Region "事業所コンボボックスKeyDown処理"

    ''' <summary>
    ''' 事業所コンボボックスKeyDown処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Office_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Office.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete empties the office choice, so a care manager can be saved with no commitment
            ' office.
            Me.icmb_Office.SelectedIndex = -1
        End If
    End Sub

#End Region

#Region "private methods"

    ''' <summary>
    ''' True in edit mode, and in insert mode when any of the three inputs holds text. For example,
    ''' a typed name alone counts as editing.
    ''' </summary>
    Private Function IsEditting() As Boolean
        If state = CareMasnagerFormState.Editting Then Return True
        If Me.ied_CareManagerNo.Text.Equals(String.Empty) AndAlso _
            Me.ied_CareManagerName.Text.Equals(String.Empty) AndAlso _
            Me.icmb_Office.Text.Equals(String.Empty) Then Return False
        Return True
    End Function

    ''' <summary>
    ''' 入力されたケアマネジャー情報を検証する。
    ''' </summary>
    Private Sub CheckData()

        ' Resets any pink marking from an earlier failed check before validating again.
        SetAllControlBackColor(Drawing.Color.White)

        ' 必須チェック
        UIDataValidator.CheckRequire(Me.ied_CareManagerNo)
        ' 空白チェック
        UIDataValidator.CheckContainHalfSpace(Me.ied_CareManagerNo)
        ' 数字チェック
        UIDataValidator.CheckDigitNumber(Me.ied_CareManagerNo, 8)
        ' 必須チェック
        UIDataValidator.CheckRequire(Me.ied_CareManagerName)
#Region "ケアマネジャーチェック"
        ' Runs only in insert mode, since an edited row would always match itself. The check looks
        ' for the same number and the same selected office in the grid.
        If state = CareMasnagerFormState.Insert AndAlso HasSameCareManager(Me.ied_CareManagerNo.Text) Then
            ied_CareManagerNo.BackColor = Color.Pink
            Me.icmb_Office.BackColor = Color.Pink
            Throw New InvalidDataException("N095", ied_CareManagerNo)
        End If
#End Region
    End Sub

    ''' <summary>
    ''' ケアマネジャーオブジェクトを作る。
    ''' </summary>
    Private Function AssembleCareManager() As CareManager
        ' Builds a new object from the inputs. With no office selected, the commitment office
        ' number is left unset.
        Dim careManager As CareManager = New CareManager(Me.ied_CareManagerNo.Text)
        careManager.SetCareManagerName(Me.ied_CareManagerName.Text)
        If Not Me.icmb_Office.SelectedItem Is Nothing Then
            ' Sub item 1 holds the Office object stored by SetOfficeList.
            Dim office As Office = DirectCast(Me.icmb_Office.SelectedItem.SubItems(1).Value, Office)
            careManager.SetCommitmentOfficeNo(office.GetOfficeNo())
        End If
        Return careManager
    End Function

    ''' <summary>
    ''' 事業所コンボボックスをセットする。
    ''' </summary>
    Private Sub SetOfficeList()
        Dim controller As OfficeLedgerController = New OfficeLedgerController()
        Dim offices As IList = controller.GetOffices()
        Me.icmb_Office.Items.Clear()
        Me.icmb_Office.SelectedIndex = -1

        For Each office As Office In offices
            ' The office being edited is left out, so it cannot be chosen as a commitment office.
            If office.Equals(Me.currentOffice) Then Continue For

            ' The text shows the number and name joined by a full-width colon; the Office object
            ' is stored as a sub item for lookups.
            Dim itemText As String = office.GetOfficeNo() + "：" + office.GetOfficeName()
            Dim index As Integer = Me.icmb_Office.Items.Add(itemText)
            Me.icmb_Office.Items(index).SubItems.Add(office)
        Next
    End Sub

    ''' <summary>
    ''' ケアマネジャー一覧に一覧を設定する。
    ''' </summary>
    Private Sub SetCareManagerList(ByVal careManagers As IList)
        With Me.spr_CareManager_Sheet.Models.Data
            ' Setting the count to 0 first drops all old rows before the new count is applied.
            .RowCount = 0
            .RowCount = careManagers.Count
            For i As Integer = 0 To careManagers.Count - 1

                Dim careManager As CareManager = DirectCast(careManagers(i), CareManager)
                .SetValue(i, 0, careManager.GetCareManagerNo())
                .SetValue(i, 1, careManager.GetCareManagerName())
                .SetValue(i, 2, careManager.GetCommitmentOfficeNo())
                ' Column 3 holds the object itself, and GetSelectedCareManager and
                ' UpdateCareManagerList read it back.
                .SetValue(i, 3, careManager)
            Next
        End With
        ' The "##0" format keeps at least one digit, so 0 shows as "0" and 12 as "12".
        Me.lbl_Count.Text = careManagers.Count.ToString("##0") + " 名"
        If Me.spr_CareManager_Sheet.Models.Data.RowCount > 0 Then
            Me.btn_Delete.Enabled = True
            Me.btn_Up.Enabled = True
            SelectCareManagerRow(0)
        Else
            Me.btn_Delete.Enabled = False
            Me.btn_Up.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ケアマネジャー一覧を更新する。
    ''' </summary>
    Private Sub UpdateCareManagerList(ByVal iCareManager As CareManager)
        ' The grid is always rebuilt in full from the working list, so it shows the list's key
        ' order.
        SetCareManagerList(Me.currentCareManagers.GetValueList())
        With Me.spr_CareManager_Sheet.Models.Data
            For i As Integer = 0 To .RowCount - 1
                Dim careManager As CareManager = .GetValue(i, 3)
                ' The row is matched by number and office, not by object identity, because the
                ' grid holds the list's objects.
                If iCareManager.GetCareManagerNo().Equals(careManager.GetCareManagerNo()) AndAlso _
                   iCareManager.GetCommitmentOfficeNo() = careManager.GetCommitmentOfficeNo() Then
                    SelectCareManagerRow(i)
                    Me.btn_Delete.Enabled = True
                    Me.btn_Up.Enabled = True
                    Me.spr_CareManager.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)
                    Exit For
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' スプレッド上の行を選択する。
    ''' </summary>
    ''' <param name="rowIndex"></param>
    ''' <remarks></remarks>
    Private Sub SelectCareManagerRow(ByVal rowIndex As Integer)
        Me.spr_CareManager_Sheet.ClearSelection()
        Me.spr_CareManager_Sheet.ActiveRowIndex = rowIndex
        ' Selects one row across columns 0 to 2, which leaves the object column out of the
        ' highlight.
        Me.spr_CareManager_Sheet.AddSelection(rowIndex, 0, 1, 3)
    End Sub

    ''' <summary>
    ''' 選択事業所に存在するケアマネジャーかを判定する。
    ''' </summary>
    ''' <param name="careManagerNo">ケアマネジャーNo</param>
    Private Function HasSameCareManager(ByVal careManagerNo As String) As Boolean
        With Me.spr_CareManager_Sheet.Models.Data
            Dim thisCareManagerNo As String
            Dim thisCareManagerOfficeNo As String
            Dim officeNo As String
            If Not Me.icmb_Office.SelectedItem Is Nothing Then
                ' The office number comes from the combo's stored Office object.
                officeNo = DirectCast(Me.icmb_Office.SelectedItem.SubItems(1).Value, Office).GetOfficeNo()
            Else
                officeNo = String.Empty
            End If
            For i As Integer = 0 To .RowCount - 1
                thisCareManagerNo = CStr(.GetValue(i, 0))
                thisCareManagerOfficeNo = CStr(.GetValue(i, 2))
                ' VB's = treats Nothing and an empty string alike, so with no office chosen a row
                ' whose office column is empty also matches.
                If thisCareManagerNo.Equals(careManagerNo) AndAlso thisCareManagerOfficeNo = officeNo Then
                    Return True
                End If
            Next
        End With
        Return False
    End Function

    ''' <summary>
    ''' ケアマネジャーリストで選択されているケアマネジャーオブジェクトを取り出す。
    ''' </summary>
    ''' <returns></returns>
    Private Function GetSelectedCareManager() As CareManager
        Dim currentRowIndex As Integer = Me.spr_CareManager_Sheet.ActiveRowIndex
        ' Uses the active row set by SelectCareManagerRow, not the highlighted range.
        Dim careManager As CareManager = Me.spr_CareManager_Sheet.Cells(currentRowIndex, 3).Value
        Return careManager
    End Function

    ''' <summary>
    '''  入力欄にケアマネジャー情報を設定します。
    ''' </summary>
    ''' <param name="careManager">設定したいケアマネジャーオブジェクト</param>
    Private Sub SetCareManagerData(ByVal careManager As CareManager)
        Me.ied_CareManagerNo.Text = careManager.GetCareManagerNo()
        Me.ied_CareManagerName.Text = careManager.GetCareManagerName()
        For i As Integer = 0 To Me.icmb_Office.Items.Count - 1
            Dim office As Office = DirectCast(Me.icmb_Office.Items(i).SubItems(1).Value, Office)
            ' If no combo item matches, for example because the manager has no office, the combo
            ' keeps its cleared state.
            If office.GetOfficeNo().Equals(careManager.GetCommitmentOfficeNo()) Then
                Me.icmb_Office.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 入力欄の値をすべてクリアする
    ''' </summary>
    Private Sub ClearControlData()
        ied_CareManagerNo.Text = String.Empty
        ied_CareManagerName.Text = String.Empty
        Me.icmb_Office.SelectedIndex = -1
        SetAllControlBackColor(Drawing.Color.White)
    End Sub

    ''' <summary>
    ''' フォームを追加モードに設定する。
    ''' </summary>
    Private Sub SetInsertMode()
        Me.state = CareMasnagerFormState.Insert
        Me.ied_CareManagerNo.Enabled = True
        Me.btn_Down.Enabled = True
        ' Delete needs at least one row to act on; the take-out button is managed by
        ' SetCareManagerList.
        Me.btn_Delete.Enabled = Me.spr_CareManager_Sheet.Models.Data.RowCount > 0
        Me.icmb_Office.Enabled = True
    End Sub

    ''' <summary>
    ''' フォームを編集モードに設定する。
    ''' </summary>
    Private Sub SetUpdateMode()
        Me.state = CareMasnagerFormState.Editting
        ' Number and office are locked because changing them would change the list key.
        Me.ied_CareManagerNo.Enabled = False
        Me.btn_Down.Enabled = True
        ' Delete is disabled while an entry is being edited.
        Me.btn_Delete.Enabled = False
        Me.icmb_Office.Enabled = False
    End Sub

    ''' <summary>
    ''' すべてのコントロールの背景色を指定する。
    ''' </summary>
    ''' <param name="color">設定したい背景色</param>
    Public Sub SetAllControlBackColor(ByVal color As Drawing.Color)
        Me.ied_CareManagerNo.BackColor = color
        Me.ied_CareManagerName.BackColor = color
        Me.icmb_Office.BackColor = color
    End Sub

    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_CareManagerName.Leave
        ' Checks the Unicode characters in the name field whenever focus leaves it.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

#End Region

End Class
End Namespace
