' Edits an office's list of care managers in a modal dialog. ShowDialog fills a working SortedList
' keyed by the care manager number joined with the commitment office number, and shows the
' office's list in the grid. Add, edit and delete change only that working list and rebuild the
' grid from it. The insert or edit state decides whether the number field is open, and whether a
' matching number is an error or a confirmed overwrite. Only the confirm button writes the working
' list back into the office, replacing its care managers; cancel drops it, and
' CommonInfo.IsReference opens the form read-only.
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO

Namespace UI.Ledger
Public Class CareManagerForm

#Region " 列挙定数 "

    ''' <summary>
    ''' Insert means the entry fields describe a new care manager and the number field is open.
    ''' Editting means a row was loaded by btn_Up_Click, the number is locked, and saving replaces
    ''' that entry.
    ''' </summary>
    Private Enum CareMasnagerFormState

        '追加
        Insert

        '編集中
        Editting

    End Enum


#End Region

#Region " メンバー変数 "

    '現在の事業所データ
    Private currentOffice As Office

    'ケアマネジャー一覧
    Private currentCareManagers As New SortedList

    'フォームの状態（追加・編集）
    Private state As CareMasnagerFormState = CareMasnagerFormState.Insert

    '事業所番号
    Private ied_Office As String = String.Empty

    'ケアマネージャの設定は不要かのフラグ
    Private careManagerMsg As String = String.Empty

#End Region

#Region "公開メソッド"

    ''' <summary>
    ''' 画面の表示(グローバル設定対応版)
    ''' </summary>
    ''' <param name="owner">オーナーウィンドウ</param>
    ''' <param name="office">事業所情報</param>
    ''' <param name="careManagerMsg">ケアマネージャの設定は不要かのフラグ</param>
    ''' <returns>処理結果フラグ</returns>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal office As Office, ByVal careManagerMsg As String, ByVal tmpCommonInfo As CommonInfo) As DialogResult


        ' State and strCommonInfo are set before SetInsertMode runs, because that method reads
        ' both to decide which controls to enable.
        state = CareMasnagerFormState.Insert

        strCommonInfo = tmpCommonInfo

        currentOffice = office

        'ケアマネージャ一覧を取得する。
        Dim cm As IList = office.GetCareManagers()

        '取得したケアマネージャ一覧を退避する。
        currentCareManagers = New SortedList
        For Each aCareManager As CareManager In cm
            ' The key is the care manager number followed by the commitment office number, so
            ' "12345678" and "0001" give "123456780001". Every add, replace and remove in this
            ' form joins the key the same way, and SortedList.Add throws ArgumentException if two
            ' entries produce the same key.
            currentCareManagers.Add(aCareManager.GetCareManagerNo() & aCareManager.GetCommitmentOfficeNo(), aCareManager.Clone())
        Next

        Me.careManagerMsg = careManagerMsg

        'ケアマネージャ一覧を設定する。
        SetCareManagerList(cm)

        ' This runs after SetCareManagerList so the delete button follows the row count just
        ' loaded.
        SetInsertMode()

        '最初にフォーカスをセットする
        Me.ActiveControl = ied_CareManagerNo

        strCommonInfo = tmpCommonInfo

        ' In reference mode the entry group and the add, delete and confirm buttons are shut off,
        ' which leaves only browsing and cancel.
        If strCommonInfo.IsReference Then
            grp_CareManagerInfo.Enabled = False
            btn_Down.Enabled = False
            btn_Delete.Enabled = False
            btn_Kakutei.Visible = False
        End If

        Return MyBase.ShowDialog(owner)
    End Function

#End Region

#Region "イベント制御"

    ''' <summary>
    ''' ケアマネジャーを追加します。
    ''' </summary>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        ' A failed check or a business error leaves the entry fields and state unchanged, so the
        ' user can correct the input.
        Try
            CheckData()

            Dim careManager As CareManager = AssembleCareManager()

            ' In insert mode CheckData has already rejected a matching number, so this branch is
            ' reached only in edit mode. There the loaded record matches itself, and the user
            ' confirms the overwrite.
            If (HasSameCareManager(careManager.GetCareManagerNo())) Then

                If MessageBoxViewer.ShowDialog("QKC009") = System.Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If

                ' Assigning through the indexer replaces the value stored under the existing key.
                currentCareManagers(careManager.GetCareManagerNo() & careManager.GetCommitmentOfficeNo()) = careManager

            Else
                ' New entries get an empty office part because SetInsertMode cleared ied_Office,
                ' so their key is the number alone.
                currentCareManagers.Add(careManager.GetCareManagerNo() & careManager.GetCommitmentOfficeNo(), careManager)
            End If

            'ケアマネージャ一覧を更新する。
            UpdateCareManagerList(careManager)

            ' Clearing the fields and returning to insert mode after each save readies the form
            ' for the next new entry.
            ClearControlData()
            SetInsertMode()

        Catch ex As InvalidDataException
            ' The exception carries a message code and, when set, the control that failed; that
            ' control then gets focus.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ケアマネジャーを変更します。
    ''' </summary>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        ' Loading another row would overwrite unsaved input, so the user is asked first. In
        ' reference mode nothing can be saved, so there is no prompt.
        If IsEditting() AndAlso strCommonInfo.IsReference = False Then
            If (MessageBoxViewer.ShowDialog("QKC002") = System.Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If

        ClearControlData()

        ' This needs a selected row. SetCareManagerList disables this button when the grid is
        ' empty.
        SetCareManagerData(GetSelectedCareManager())
        ' SetCareManagerData has already copied the record's office number into ied_Office, so a
        ' later save builds the same key and replaces the record.
        SetUpdateMode()

        '最初にフォーカスをセットする
        Me.ActiveControl = ied_CareManagerName
    End Sub

    ''' <summary>
    ''' ケアマネジャーを削除します。
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If (MessageBoxViewer.ShowDialog("QKC003") = System.Windows.Forms.DialogResult.Yes) Then
            Dim careManager As CareManager = GetSelectedCareManager()
            ' The key is rebuilt from the selected object's number and office number.
            ' SortedList.Remove ignores a key it does not hold.
            currentCareManagers.Remove(careManager.GetCareManagerNo() & careManager.GetCommitmentOfficeNo())
            ' The grid is rebuilt from the working list, where the removed entry no longer exists
            ' to be reselected.
            UpdateCareManagerList(careManager)
        End If
    End Sub

    ''' <summary>
    ''' 事業所の更新を行います。
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        ' Unsaved input in the entry fields is not part of the working list, so the user confirms
        ' it may be dropped.
        If IsEditting() Then
            If (MessageBoxViewer.ShowDialog("QKC024", New String() {"ケアマネージャ情報"}) = System.Windows.Forms.DialogResult.No) Then
                Exit Sub
            End If
        End If

        Dim currentCareManagerList As IList = currentOffice.GetCareManagers()

        ' The bound is read once before any removal, and each pass reads index 0, so the number of
        ' passes equals the office's original care manager count.
        For i As Integer = 0 To currentCareManagerList.Count - 1 Step 1
            Dim cm As CareManager = currentCareManagerList.Item(0)

            currentOffice.RemoveCareManager(cm)

        Next

        ' Values come back in SortedList key order, so the office receives its care managers
        ' sorted by the joined key.
        For Each aCareManager As CareManager In currentCareManagers.GetValueList()
            currentOffice.AddCareManager(aCareManager)
        Next

        ' The office reference and working list are dropped after the write-back; ShowDialog sets
        ' both again the next time the form opens.
        currentOffice = Nothing
        currentCareManagers = New SortedList

        ClearControlData()

        Me.Close()
    End Sub

    ''' <summary>
    ''' 変更を破棄して画面を閉じます。
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' Only btn_Kakutei_Click writes into the office, so discarding the working list here
        ' leaves the office as it was when the form opened.
        currentOffice = Nothing
        currentCareManagers = New SortedList

        ClearControlData()

        Me.Close()
    End Sub

    ''' <summary>
    ''' ケアマネジャー一覧の行選択後ダブルクリック時、修正ボタンをクリックする。
    ''' </summary>
    Private Sub spr_CareManager_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_CareManager.CellDoubleClick
        ' A RowIndex of -1 is the column header, which is ignored.
        If (e.RowIndex <> -1) Then
            Me.spr_CareManager.Rows(e.RowIndex).Cells(0).Selected = True

            btn_Up_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' スプレット「ケアマネジャー一覧」のフォーカス制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_RowValidating(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles spr_CareManager.RowValidating

        ' This acts only when the grid itself has focus and has a selected row. Row changes made
        ' while another control is active skip the prompt.
        If Not Me.ActiveControl Is Nothing _
            AndAlso Me.ActiveControl.Name = spr_CareManager.Name _
            AndAlso e.RowIndex <> -1 _
            AndAlso spr_CareManager.RowCount <> 0 _
            AndAlso spr_CareManager.SelectedRows.Count <> 0 Then

            If IsEditting() AndAlso strCommonInfo.IsReference = False Then
                If (MessageBoxViewer.ShowDialog("QKC002") = System.Windows.Forms.DialogResult.No) Then
                    ' Cancelling keeps the grid on its current row when the user declines to
                    ' discard the input.
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            'データクリア
            ClearControlData()

            'データクリア（追加状態へ）
            SetInsertMode()

            'ケアマネージャ一覧の行選択
            SelectCareManagerRow(e.RowIndex)

        End If
    End Sub

#End Region

#Region "private関数"

    ''' <summary>
    ''' 編集中のデータがあるかを返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsEditting() As Boolean
        ' Insert state counts as editing once either field holds text; for example, a typed number
        ' with a blank name returns True.
        If state = CareMasnagerFormState.Editting Then
            Return True
        Else
            If ied_CareManagerNo.Text.Equals(String.Empty) AndAlso ied_CareManagerName.Text.Equals(String.Empty) Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' データの入力チェックを行います。
    ''' </summary>
    ''' <exception cref="InvalidDataException">入力データが不正の場合にスローされます。</exception>
    Private Sub CheckData()
        ' Colors are reset first, so only a field that fails during this run ends up marked.
        SetAllControlBackColor(Color.White)

        UIDataValidator.CheckRequire(ied_CareManagerNo)
        UIDataValidator.CheckContainHalfSpace(ied_CareManagerNo)
        UIDataValidator.CheckDigitNumber(ied_CareManagerNo, 8)

        UIDataValidator.CheckRequire(ied_CareManagerName)

        ' The duplicate test applies only to new entries. In edit mode the locked number matches
        ' its own row, and btn_Down_Click confirms the overwrite instead.
        If (state = CareMasnagerFormState.Insert) Then
            If (HasSameCareManager(ied_CareManagerNo.Text)) Then
                ied_CareManagerNo.BackColor = Color.Pink
                Throw New InvalidDataException("WKN095", ied_CareManagerNo)
            End If
        End If
    End Sub

    ''' <summary>
    ''' ケアマネジャー情報を作成します。
    ''' </summary>
    ''' <returns>ケアマネジャー情報</returns>
    Private Function AssembleCareManager() As CareManager
        ' ied_Office holds the office number of the record being edited, and is empty in insert
        ' mode, so the key uses that value.
        Dim careManager As New CareManager(Me.ied_CareManagerNo.Text)

        careManager.SetCareManagerName(ied_CareManagerName.Text)
        careManager.SetCommitmentOfficeNo(ied_Office)

        Return careManager
    End Function

    ''' <summary>
    ''' ケアマネジャー一覧を設定します。
    ''' </summary>
    ''' <param name="careManagers">ケアマネジャー一覧</param>
    Private Sub SetCareManagerList(ByVal careManagers As IList)
        ' Setting zero rows first discards the old rows before the new count is created.
        spr_CareManager.RowCount = 0
        spr_CareManager.RowCount = careManagers.Count

        For i As Integer = 0 To careManagers.Count - 1 Step 1
            Dim careManager As CareManager = careManagers(i)

            spr_CareManager.Rows(i).Cells(0).Value = careManager.GetCareManagerNo()
            spr_CareManager.Rows(i).Cells(1).Value = careManager.GetCareManagerName()
            ' The CareManager object itself is stored in column 2, and GetSelectedCareManager and
            ' UpdateCareManagerList read it back from there. Columns 0 and 3 feed
            ' HasSameCareManager.
            spr_CareManager.Rows(i).Cells(2).Value = careManager
            spr_CareManager.Rows(i).Cells(3).Value = careManager.GetCommitmentOfficeNo()
        Next

        ' With the format "##0", a count of 0 gives "0" and 12 gives "12", followed by the unit.
        lbl_Count.Text = careManagers.Count.ToString("##0") & " 名"

        If spr_CareManager.RowCount > 0 Then
            btn_Delete.Enabled = True
            btn_Up.Enabled = True

            ' Selecting the first row of a non-empty list gives GetSelectedCareManager a row to
            ' read.
            SelectCareManagerRow(0)
        Else
            btn_Delete.Enabled = False
            btn_Up.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' ケアマネージャ一覧を更新します。
    ''' </summary>
    ''' <param name="careManager">一覧更新するケアマネージャ情報</param>
    Private Sub UpdateCareManagerList(ByVal careManager As CareManager)
        ' The grid is rebuilt from the working list, in key order, rather than from the office.
        SetCareManagerList(currentCareManagers.GetValueList())

        For i As Integer = 0 To spr_CareManager.RowCount - 1 Step 1
            ' This uses CareManager's own Equals. If no row matches, the row 0 selection made by
            ' SetCareManagerList stays in place.
            If (careManager.Equals(CType(spr_CareManager.Rows(i).Cells(2).Value, CareManager))) Then
                SelectCareManagerRow(i)

                btn_Delete.Enabled = True
                btn_Up.Enabled = True

                spr_CareManager.Rows(i).Cells(0).Selected = True
                ' This scrolls the matched row to the top of the visible area.
                spr_CareManager.FirstDisplayedScrollingRowIndex = i

                Exit For
            End If
        Next

        ' Rebuilding the rows can change the scrollbar's visibility, so the handler is attached
        ' again and the bar is forced visible.
        spr_CareManager_ScrollBar_Load(spr_CareManager)
    End Sub

    ''' <summary>
    ''' ケアマネージャー行を選択します。
    ''' </summary>
    ''' <param name="rowIndex">行インデックス</param>
    Private Sub SelectCareManagerRow(ByVal rowIndex As Integer)
        ' Clearing first leaves exactly one row selected, which GetSelectedCareManager reads
        ' through SelectedRows(0).
        spr_CareManager.ClearSelection()
        spr_CareManager.Rows(rowIndex).Selected = True
    End Sub

    ''' <summary>
    ''' 既に登録済みのケアマネジャーであるかをチェックする。
    ''' </summary>
    ''' <param name="careManagerNo">ケアマネジャー番号</param>
    ''' <returns>既に登録済みのケアマネジャーである場合、True</returns>
    ''' <remarks></remarks>
    Private Function HasSameCareManager(ByVal careManagerNo As String) As Boolean
        ' A row matches only when both its number and its commitment office number equal the
        ' arguments. The VB string = operator treats a Nothing cell as equal to an empty
        ' ied_Office.
        Dim officeName As String = ied_Office
        For i As Integer = 0 To spr_CareManager.RowCount - 1 Step 1
            Dim cmNo As String = CStr(spr_CareManager.Rows(i).Cells(0).Value)
            Dim cNo As String = CStr(spr_CareManager.Rows(i).Cells(3).Value)

            If (cmNo.Equals(careManagerNo) AndAlso cNo = officeName) Then
                Return True
            End If
        Next

        Return False
    End Function

    ''' <summary>
    ''' 現在選択されているケアマネジャー情報を取得します。
    ''' </summary>
    ''' <returns>ケアマネジャー情報</returns>
    Private Function GetSelectedCareManager() As CareManager
        ' This requires at least one selected row.
        Dim i As Integer = spr_CareManager.SelectedRows.Item(0).Index()

        Return CType(spr_CareManager.Rows(i).Cells(2).Value, CareManager)
    End Function

    ''' <summary>
    ''' ケアマネージャ情報を設定します。
    ''' </summary>
    ''' <param name="careManager">設定するケアマネージャの情報</param>
    Private Sub SetCareManagerData(ByVal careManager As CareManager)
        Me.ied_CareManagerNo.Text = careManager.GetCareManagerNo()
        Me.ied_CareManagerName.Text = careManager.GetCareManagerName()
        ' Keeping the record's office number here makes AssembleCareManager and HasSameCareManager
        ' use this record's key until SetInsertMode clears it.
        Me.ied_Office = careManager.GetCommitmentOfficeNo()
    End Sub

    ''' <summary>
    ''' コントロールをクリアします。
    ''' </summary>
    Private Sub ClearControlData()
        ' ied_Office and state are left unchanged here; SetInsertMode resets them.
        Me.ied_CareManagerNo.Text = String.Empty
        Me.ied_CareManagerName.Text = String.Empty

        '背景色をALLCLEAR
        SetAllControlBackColor(Color.White)
    End Sub

    ''' <summary>
    ''' 追加状態に設定する。
    ''' </summary>
    Private Sub SetInsertMode()

        ' Clearing ied_Office means new entries carry an empty commitment office number.
        state = CareMasnagerFormState.Insert
        ied_Office = String.Empty

        If strCommonInfo.IsReference Then
            ied_CareManagerNo.Enabled = False
            btn_Down.Enabled = False
            btn_Delete.Enabled = False

        Else
            ied_CareManagerNo.Enabled = True
            btn_Down.Enabled = True
            ' Delete is enabled only when the grid has a row to delete.
            If spr_CareManager.RowCount > 0 Then
                btn_Delete.Enabled = True
            Else
                btn_Delete.Enabled = False
            End If
        End If

        ' When the caller passed that exact message, or the form is read-only, the labels show as
        ' not required: regular type on RGB (192,255,255). Otherwise lime and bold mark them as
        ' required.
        If careManagerMsg.Equals("ケアマネジャーの設定は不要です") OrElse strCommonInfo.IsReference Then
            Me.lbl_CareManagerNo.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Me.lbl_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_CareManagerName.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        Else
            Me.lbl_CareManagerNo.BackColor = System.Drawing.Color.Lime
            Me.lbl_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

            Me.lbl_CareManagerName.BackColor = Color.Lime
            Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        End If

    End Sub

    ''' <summary>
    ''' 编辑中状態に設定する。
    ''' </summary>
    Private Sub SetUpdateMode()
        ' The number is part of the key, so it is locked and only the name can change.
        state = CareMasnagerFormState.Editting

        ied_CareManagerNo.Enabled = False

        If strCommonInfo.IsReference Then
            btn_Down.Enabled = False
            btn_Delete.Enabled = False

            Me.lbl_CareManagerNo.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Me.lbl_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

            Me.lbl_CareManagerName.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
            Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Exit Sub

        End If

        btn_Down.Enabled = True
        ' Delete is off while a record is loaded, so the loaded row cannot be removed during its
        ' own edit.
        btn_Delete.Enabled = False

        ' The number label takes the not-required look because its field is locked, while the name
        ' stays marked as required.
        Me.lbl_CareManagerNo.BackColor = Color.FromArgb(CType(192, Byte), CType(255, Byte), CType(255, Byte))
        Me.lbl_CareManagerNo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        Me.lbl_CareManagerName.BackColor = Color.Lime
        Me.lbl_CareManagerName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' 全てのコントロールの背景色を設定する
    ''' </summary>
    Public Sub SetAllControlBackColor(ByVal color As Color)
        ied_CareManagerNo.BackColor = color
        ied_CareManagerName.BackColor = color
    End Sub

    ''' <summary>
    ''' 半角カナ以外の外字チェック 文字自動置換
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ied_Leave(sender As Object, e As System.EventArgs) Handles ied_CareManagerName.Leave
        ' This runs when focus leaves the name field, and passes the field itself to the
        ' validator.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)

    End Sub

    ''' <summary>VScrollBar</summary>
    ''' <remarks></remarks>
    Private spr_CareManagerVsBar As System.Windows.Forms.VScrollBar

    ''' <summary>
    ''' スプレットの垂直スクロールバーを作成
    ''' </summary>
    ''' <param name="datagrid">スクロールバーを作成する対象のスプレット</param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_ScrollBar_Load(ByVal datagrid As DataGridView)

        '垂直スクロールバーを取得
        For Each cnt As Control In datagrid.Controls
            ' This takes the first VScrollBar found among the grid's child controls, which is the
            ' grid's own vertical bar.
            If TypeOf cnt Is VScrollBar Then
                spr_CareManagerVsBar = DirectCast(cnt, VScrollBar)
                'いったん削除
                RemoveHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged
                '登録
                AddHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged
                ' Removing the handler before adding it keeps a single handler attached however
                ' often this runs. Setting Visible then raises VisibleChanged if the bar was
                ' hidden.
                spr_CareManagerVsBar.Visible = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' 垂直スクロールバーの表示状態が変わった時に発生する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_CareManager_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        'イベント削除して無限ループ回避
        RemoveHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged

        '非表示の時は表示する
        If spr_CareManagerVsBar.Visible = False Then

            '上下の境界線と重なった場合の見栄え悪い回避
            Const _shiftY As Integer = 2

            ' The bar is placed 1 pixel in from the right and top edges. For example, a 400 by 200
            ' client area with a 17-pixel bar gives location (382, 1) and height 198.
            spr_CareManagerVsBar.Location = New Point( _
                spr_CareManager.ClientRectangle.Width - spr_CareManagerVsBar.Width - 1, 1)
            spr_CareManagerVsBar.Size = New Size(spr_CareManagerVsBar.Width, spr_CareManager.ClientRectangle.Height - _shiftY)
            ' Show raises VisibleChanged again, which is why the handler was detached above.
            spr_CareManagerVsBar.Show()
        End If

        'イベント登録
        AddHandler spr_CareManagerVsBar.VisibleChanged, AddressOf spr_CareManager_VsBar_VisibleChanged

    End Sub
#End Region

#Region " イベント制御 "

    Private Sub CareManagerForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' This attaches the scrollbar handling when the form loads; each later list update repeats
        ' it.
        spr_CareManager_ScrollBar_Load(spr_CareManager)
    End Sub

    ''' <summary>
    ''' セルシングルクリック時。
    ''' </summary>
    Private Sub spr_CareManager_CellClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_CareManager.CellClick

        ' Header clicks (RowIndex -1) are skipped; otherwise the first cell of the clicked row
        ' becomes selected.
        If (e.RowIndex <> -1) Then
            Me.spr_CareManager.Rows(e.RowIndex).Cells(0).Selected = True
        End If

    End Sub
#End Region

#Region "変数"
    ''' <summary>
    ''' Holds the CommonInfo passed to ShowDialog. Its IsReference flag decides read-only mode
    ''' throughout the form.
    ''' </summary>
    Private strCommonInfo As CommonInfo = New CommonInfo()
#End Region

End Class
End Namespace
