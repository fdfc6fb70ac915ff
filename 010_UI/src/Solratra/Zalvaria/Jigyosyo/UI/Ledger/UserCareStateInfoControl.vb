' Edits the list of care-state periods held by a User object through a spread grid, a start-date
' field, an end-date field and a care-state combo box. SetCareStateData fills the combo from
' UserLedgerDataController, and SetUserCareState binds a User and rebuilds the grid, storing each
' row's UserCareState object in column 3. The editting flag switches between adding and updating.
' btn_Up2 or a double-click loads the active row into the fields and remembers it in
' oldUserCareState. btn_Down2 then validates through CheckData, checks for overlapping periods,
' adds or replaces the entry on currentUser and rebuilds the grid. Validation failures arrive as
' InvalidDataException, and the register and delete handlers need currentUser to be bound first.
Imports GrapeCity.Win.Editors
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.UI.Common

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserCareStateInfoControl


#Region "メンバー"

    '編集モードフラグ
    Private editting As Boolean = False
    ''' <summary>
    ''' 編集対象のユーザー
    ''' </summary>
    ''' <remarks></remarks>
    Private currentUser As User
    ''' <summary>
    ''' 編集前の現在の要介護状態
    ''' </summary>
    ''' <remarks></remarks>
    Private oldUserCareState As UserCareState

#End Region

    ''' <summary>
    '''コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' バリデーターインスタンスの宣言
    ''' </summary>
    ''' <remarks></remarks>
    Friend WithEvents GcDateValidator1 As GrapeCity.Win.Editors.GcDateTimeValidator

    ''' <summary>
    ''' 更新ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Up2_Click(sender As Object, e As EventArgs) Handles btn_Up2.Click

        ' When an edit is already open, the user must confirm with C002 before it is dropped; any
        ' answer but Yes leaves the form untouched.
        If editting Then

            If MessageBoxViewer.ShowDialog("C002") <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
            SetUpdateMode()

        Else

            SetUpdateMode()

        End If

        ' Must run after SetUpdateMode, which clears the fields but not the grid, and before
        ' SetUserCareStateData. The object from the active row becomes the baseline that
        ' CheckData, CheckDateOverlapping and the replace step compare against.
        oldUserCareState = GetSelectedUserCareState()

        'ユーザーの要介護状態を設定
        SetUserCareStateData()


    End Sub

    Private Sub btn_Down2_Click(sender As Object, e As EventArgs) Handles btn_Down2.Click

        ' Any InvalidDataException thrown by CheckData aborts the save before currentUser is
        ' changed.
        Try

            '入力チェック
            CheckData()

            Dim startDate As String, endDate As String
            Dim careState As String

            startDate = DateUtil.ToDominicalDate(idt_HajimeNengetsu.Text)
            endDate = DateUtil.ToDominicalDate(idt_OwariNengatsu.Text)
            ' SubItems(1) carries the code added by SetCareStateData, not the display name.
            careState = CType(icmb_KaigoCondition.SelectedItem.SubItems(1).Value, String)

            Dim newUserCareState As UserCareState
            newUserCareState = AssembleUserCareState(startDate, endDate, careState)


            ' Edit mode replaces oldUserCareState by removing it and adding the new entry; add
            ' mode only appends.
            If editting Then

                ' An overlap is only a warning: answering No to C010 cancels, and any other answer
                ' goes on to save.
                If CheckDateOverlapping() Then

                    If MessageBoxViewer.ShowDialog("C010") = Windows.Forms.DialogResult.No Then

                        Return

                    End If

                    ' A changed care-state name needs a second confirmation, W015; both branches
                    ' then replace the old entry.
                    If Not icmb_KaigoCondition.SelectedItem.Text.Equals(oldUserCareState.GetCareStateName()) Then

                        If MessageBoxViewer.ShowDialog("W015") = Windows.Forms.DialogResult.No Then

                            Return

                        End If

                        currentUser.RemoveUserCareState(oldUserCareState)
                        currentUser.AddUserCareState(newUserCareState)

                    Else

                        currentUser.RemoveUserCareState(oldUserCareState)
                        currentUser.AddUserCareState(newUserCareState)

                    End If

                Else

                    ' Without an overlap, a changed care state asks W015 and an unchanged care
                    ' state with changed dates asks C009. If nothing changed, currentUser is left
                    ' as is, but the grid is still rebuilt below.
                    If Not Me.icmb_KaigoCondition.SelectedItem.Text.Equals(Me.oldUserCareState.GetCareStateName()) Then

                        If MessageBoxViewer.ShowDialog("W015") = Windows.Forms.DialogResult.No Then

                            Return

                        End If

                        currentUser.RemoveUserCareState(oldUserCareState)
                        currentUser.AddUserCareState(newUserCareState)

                    Else    '介護状態が同じ場合

                        If Not oldUserCareState.GetStartDate().Equals(newUserCareState.GetStartDate()) _
                             OrElse Not oldUserCareState.GetEndDate().Equals(newUserCareState.GetEndDate()) Then

                            If MessageBoxViewer.ShowDialog("C009") = System.Windows.Forms.DialogResult.Yes Then

                                currentUser.RemoveUserCareState(oldUserCareState)
                                currentUser.AddUserCareState(newUserCareState)

                            Else

                                Return

                            End If

                        End If

                    End If

                End If

            Else

                ' In add mode an overlap asks C010 once, and unless the answer is No the entry is
                ' added just as in the branch without an overlap.
                If CheckDateOverlapping() Then

                    If MessageBoxViewer.ShowDialog("C010") = Windows.Forms.DialogResult.No Then

                        Return

                    End If
                    currentUser.AddUserCareState(newUserCareState)

                Else

                    currentUser.AddUserCareState(newUserCareState)

                End If

            End If

            ' Rebuilding selects row 0 and re-enables btn_Delete2, so the new entry is reselected
            ' by start date next. SetDefaultMode runs last, so the fields are cleared only after a
            ' successful save.
            SetUserCareState(currentUser)

            '選択行
            SelectUserCareStateRow(newUserCareState)

            SetDefaultMode()

            ' Scrolls so the cell made active by SelectUserCareStateRow is visible.
            spr_KaigoList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

        Catch ex As InvalidDataException

            ' The exception carries the message code to show and, optionally, the control that
            ' failed so focus can move to it.
            MessageBoxViewer.ShowDialog(ex.GetCode())

            If ex.GetControl() IsNot Nothing Then

                ex.GetControl().Focus()

            End If

        End Try

    End Sub

    Private Sub btn_Delete2_Click(sender As Object, e As EventArgs) Handles btn_Delete2.Click

        ' On Yes, the object stored in the active row is removed from currentUser and the grid is
        ' rebuilt, which disables the buttons if no rows remain.
        If MessageBoxViewer.ShowDialog("C003") = System.Windows.Forms.DialogResult.Yes Then

            Dim selectedRowIndex As Integer
            selectedRowIndex = Me.spr_KaigoList_Sheet1.ActiveRowIndex

            currentUser.RemoveUserCareState(GetSelectedUserCareState())

            SetUserCareState(currentUser)
            SetDefaultMode()

        End If

    End Sub

    ''' <summary>
    ''' 要介護状態情報をコントロールに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserCareStateData()

        ' Reads the columns written by SetUserCareState: columns 0 and 1 hold era-formatted dates
        ' and column 2 the care-state name.
        Dim selectRowIndex As Integer
        selectRowIndex = Me.spr_KaigoList_Sheet1.ActiveRowIndex

        With Me.spr_KaigoList_Sheet1.Models.Data

            '介護期間－開始
            idt_HajimeNengetsu.Text = .GetValue(selectRowIndex, 0).ToString()

            '介護期間－終了
            idt_OwariNengatsu.Text = .GetValue(selectRowIndex, 1).ToString()

            '要介護状態
            Dim careState As String
            careState = .GetValue(selectRowIndex, 2).ToString()

            Dim i As Integer
            With Me.icmb_KaigoCondition
                ' Matches the name against SubItems(0); if no item matches, SelectedIndex stays at
                ' -1 as set by SetUpdateMode's ClearData.
                For i = 0 To (.Items.Count - 1)
                    If careState.Equals(.Items(i).SubItems(0).Value) Then
                        .SelectedIndex = i
                        Exit For
                    End If
                Next
            End With

        End With

    End Sub

    ''' <summary>
    ''' 要介護状態の区分マスタの新規情報行をスプレッドシートに設定する
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetCareStateData()

        ' Each CodeName becomes one combo item whose text is the name, with the code appended as a
        ' sub-item, so other methods read the name from SubItems(0) and the code from SubItems(1).
        ' Clearing first keeps a repeated call from duplicating items.
        Dim userLedgerDataController As New UserLedgerDataController
        Dim cares As IList = userLedgerDataController.GetCareStates()
        Dim care As CodeName

        Me.icmb_KaigoCondition.Items.Clear()

        Dim careDataRowIndex As Integer
        For careDataRowIndex = 0 To (cares.Count - 1)

            care = CType(cares(careDataRowIndex), CodeName)

            Dim index As Integer = Me.icmb_KaigoCondition.Items.Add(care.GetName())
            Me.icmb_KaigoCondition.Items(index).SubItems.Add(care.GetCode())

        Next


    End Sub

    ''' <summary>
    ''' 選択された要介護状態情報を取得する
    ''' </summary>
    ''' <returns>選択された要介護状態情報</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedUserCareState() As UserCareState

        With Me.spr_KaigoList_Sheet1.Models.Data

            Dim selectedRowIndex As Integer
            selectedRowIndex = Me.spr_KaigoList_Sheet1.ActiveRowIndex

            Dim userCareState As UserCareState
            ' Column 3 holds the object SetUserCareState stored for the row, which is what
            ' RemoveUserCareState is given.
            userCareState = CType(.GetValue(selectedRowIndex, 3), UserCareState)

            Return userCareState

        End With

    End Function

    ''' <summary>
    ''' 要介護状態をスプレッドに設定する
    ''' </summary>
    ''' <param name="user"></param>
    ''' <remarks></remarks>
    Public Sub SetUserCareState(ByVal user As User)

        ' Binds the user whose list every later add, replace and delete changes; each call
        ' replaces the whole grid content.
        currentUser = user

        Dim userCareStates As IList = currentUser.GetUserCareStates()
        Dim userCareState As UserCareState

        With Me.spr_KaigoList_Sheet1.Models.Data

            ' Setting zero first drops every previous row and its stored object before the new
            ' count is applied.
            .RowCount = 0
            .RowCount = userCareStates.Count

            Dim i As Integer
            For i = 0 To (userCareStates.Count - 1)

                userCareState = CType(userCareStates(i), UserCareState)

                .SetValue(i, 0, DateUtil.ToJapaneseDate(userCareState.GetStartDate()))
                .SetValue(i, 1, DateUtil.ToJapaneseDate(userCareState.GetEndDate()))
                .SetValue(i, 2, userCareState.GetCareStateName())
                ' Keeping the object per row lets a selected row be mapped back to its entry.
                .SetValue(i, 3, userCareState)

            Next

            '初期表示
            If .RowCount > 0 Then

                ' With rows, the first one becomes active and both row buttons are enabled; with
                ' none, both are disabled because they act on the active row.
                SelectUserCareStateRow(0)
                Me.btn_Up2.Enabled = True
                Me.btn_Delete2.Enabled = True
            Else

                Me.btn_Up2.Enabled = False
                Me.btn_Delete2.Enabled = False
            End If

        End With

    End Sub


    ''' <summary>
    ''' 指定行を選択状態にする
    ''' </summary>
    ''' <param name="rowIndex"></param>
    ''' <remarks></remarks>
    Private Sub SelectUserCareStateRow(ByVal rowIndex As Integer)

        ' Makes the row active and selects it across two columns from column 0;
        ' GetSelectedUserCareState and SetUserCareStateData read this active row.
        Me.spr_KaigoList_Sheet1.ClearSelection()
        Me.spr_KaigoList_Sheet1.ActiveRowIndex = rowIndex
        Me.spr_KaigoList_Sheet1.AddSelection(rowIndex, 0, 1, 2)

    End Sub

    ''' <summary>
    ''' 要介護状態情報入力チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckData()

        'すべてのコントロールの色を変更します
        SetAllControlBackColor(Color.White)

        '要介護状態 必須チェック
        UIDataValidator.CheckRequire(Me.icmb_KaigoCondition)


        '認定有効期間終了年月日の必須チェックを変更
        Dim CheckEndDateNotHasValue As Boolean = _
            Me.icmb_KaigoCondition.SelectedItem.SubItems(1).Value.ToString() = "06"

        ' For code "06" an empty end date is filled with a fixed end-date text, so the required
        ' check below passes; other codes must supply an end date.
        If CheckEndDateNotHasValue And Me.idt_OwariNengatsu.Value.Equals(Nothing) Then

            Me.idt_OwariNengatsu.Text = "平成99年12月31日"

        End If

        '認定有効期間開始年月日 必須チェック
        UIDataValidator.CheckRequire(Me.idt_HajimeNengetsu)

        '認定有効期間終了年月日 必須チェック
        UIDataValidator.CheckRequire(Me.idt_OwariNengatsu)

        '認定有効期間開始年月日　開始データのエラーチェック
        UIDataValidator.CheckStartRange(Me.idt_HajimeNengetsu, "19991001")

        '認定有効期間終了年月日　開始データのエラーチェック
        UIDataValidator.CheckStartRange(Me.idt_OwariNengatsu, "20000401")

        '-----2011/01/11 要介護認定期間終了チェック追加-----
        If Me.icmb_KaigoCondition.SelectedItem.SubItems(1).Value.ToString = "11" Then
            '要介護認定期間終了
            UIDataValidator.CheckEndRangeForKaigoCondition1(Me.idt_HajimeNengetsu, "20080401")
            ' The end date gets its own upper-limit check, separate from the one applied to the
            ' start date just above.
            UIDataValidator.CheckEndRangeForKaigoCondition2(Me.idt_OwariNengatsu, "20090401")
        End If


        '期間の範囲が不正かをチェックする
        UIDataValidator.CheckRange(Me.idt_HajimeNengetsu, Me.idt_OwariNengatsu)

        ' The end date must equal the date DateUtil derives back from its own month with the False
        ' flag; any difference marks the field pink and throws N021.
        Dim targetdate As String
        Dim lastdate As String
        targetdate = DateUtil.ToDominicalDate(Me.idt_OwariNengatsu.Text)
        lastdate = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(targetdate), False)
        If Not targetdate.Equals(lastdate) Then
            Me.idt_OwariNengatsu.BackColor = Color.Pink
            Throw New InvalidDataException("N021", Me.idt_OwariNengatsu)
        End If
        ' The reset happens only after the check passes, so a failure leaves the pink marker
        ' visible.
        Me.idt_OwariNengatsu.BackColor = Color.White

        ' Except for code "06", the end may not fall after the start plus 25 months. For example,
        ' a start on the 1st of April becomes the 1st of May two years later: an end on the last
        ' day of that April passes, while one on the last day of that May throws N022.
        If Me.icmb_KaigoCondition.SelectedItem.SubItems(1).Value.ToString <> "06" Then
            Dim Edate As Date
            Dim Sdate As Date
            ' The Japanese calendar lets ParseExact read the era-formatted field text.
            Dim culture As New System.Globalization.CultureInfo("ja-JP", True)
                culture.DateTimeFormat.Calendar = New System.Globalization.JapaneseCalendar()
                Sdate = DateTime.ParseExact(Me.idt_HajimeNengetsu.Text, "ggyy年MM月dd日", culture)
                Edate = DateTime.ParseExact(Me.idt_OwariNengatsu.Text, "ggyy年MM月dd日", culture)
                Sdate = Sdate.AddMonths(25)
                If Sdate < Edate Then
                    Me.idt_OwariNengatsu.BackColor = Color.Pink
                    Throw New InvalidDataException("N022", Me.idt_OwariNengatsu)
                End If
            Me.idt_OwariNengatsu.BackColor = Color.White
        End If

        ''-----ここまで-----

        '重複
        Dim userCareStates As IList
        ' Start dates must be unique across the user's entries, which SelectUserCareStateRow
        ' relies on when it finds a row by start date.
        userCareStates = currentUser.GetUserCareStates()

        Dim i As Integer
        Dim userCareState As UserCareState
        For i = 0 To (userCareStates.Count - 1)
            userCareState = CType(userCareStates(i), UserCareState)

            If editting Then
                ' In edit mode an entry may keep its own start date; only a changed start equal to
                ' another entry's start fails. Add mode rejects any equal start.
                If Not DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.Text).Equals(oldUserCareState.GetStartDate()) AndAlso _
                    DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.Text).Equals(userCareState.GetStartDate()) Then

                    Me.idt_HajimeNengetsu.BackColor = Color.Pink
                    Throw New InvalidDataException("N002", Me.idt_HajimeNengetsu)

                End If
            Else
                If DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.Text).Equals(userCareState.GetStartDate()) Then
                    Me.idt_HajimeNengetsu.BackColor = Color.Pink
                    Throw New InvalidDataException("N002", Me.idt_HajimeNengetsu)
                End If
            End If

        Next i

        ' The lower limit for the start date depends on the code: "12" or "13", "06", and all
        ' other codes each have their own limit, and only "06" reports N168.
        Dim careState As String
        careState = CType(Me.icmb_KaigoCondition.SelectedItem.SubItems(1).Value, String)

        '介護保険制度施行日のチェック
        If careState.Equals("12") OrElse careState.Equals("13") Then

            '旧要支援１・要支援２の開始日付は平成１８年４月１日以降
            UIDataValidator.CheckStartRange(Me.idt_HajimeNengetsu, "20060401", "N002")

        ElseIf careState.Equals("06") Then

            UIDataValidator.CheckStartRange(Me.idt_HajimeNengetsu, "20150401", "N168")

        Else

            '要支援・要介護の開始日付は平成１１年１０月１日以降
            UIDataValidator.CheckStartRange(Me.idt_HajimeNengetsu, "19991001", "N002")

        End If

    End Sub

    ''' <summary>
    ''' 要介護情報の追加、変更の際の介護期間の重複を調べる
    ''' 重複している場合はTRUEを返す
    ''' </summary>
    ''' <returns>重複する場合はtrue</returns>
    ''' <remarks></remarks>
    Private Function CheckDateOverlapping() As Boolean

        Dim startDate As String, endDate As String
        startDate = DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.Text)
        endDate = DateUtil.ToDominicalDate(Me.idt_OwariNengatsu.Text)

        ' An edit that keeps both dates cannot create a new overlap, so the scan is skipped.
        If editting AndAlso Me.oldUserCareState.GetStartDate().Equals(startDate) _
         AndAlso Me.oldUserCareState.GetEndDate().Equals(endDate) Then

            Return False

        End If

        '重複（介護期間）
        Dim userCareStates As IList
        userCareStates = currentUser.GetUserCareStates()

        Dim i As Integer
        Dim userCareState As UserCareState
        For i = 0 To (userCareStates.Count - 1)
            userCareState = CType(userCareStates.Item(i), UserCareState)

            ' The entry being edited is matched by start, end and code and skipped, so it never
            ' counts as overlapping itself.
            If editting _
                AndAlso userCareState.GetStartDate().Equals(oldUserCareState.GetStartDate()) _
                AndAlso userCareState.GetEndDate().Equals(oldUserCareState.GetEndDate()) _
                AndAlso userCareState.GetCareStateCode().Equals(oldUserCareState.GetCareStateCode()) Then

                Me.idt_HajimeNengetsu.BackColor = Color.White

            Else

                ' Overlap means the existing end is after the new start and no later than the new
                ' end, or the new end is after the existing start and no later than the existing
                ' end. With day numbers, existing 1–10 and new 3–5 gives 5 > 1 and 5 ≤ 10, so
                ' True. New 10–20 fails both tests, so ranges sharing only a boundary day are not
                ' reported.
                If (userCareState.GetEndDate().CompareTo(startDate) > 0 And userCareState.GetEndDate().CompareTo(endDate) <= 0) _
                    OrElse (endDate.CompareTo(userCareState.GetStartDate()) > 0 And endDate.CompareTo(userCareState.GetEndDate()) <= 0) Then

                    Return True

                Else

                    Me.idt_HajimeNengetsu.BackColor = Color.White

                End If

            End If

        Next i

        ' No entry overlapped; only the start-date colour was reset along the way.
        Return False

    End Function

    ''' <summary>
    ''' 要介護状態情報TOを組み立てる
    ''' </summary>
    ''' <param name="startDate">介護開始年月日</param>
    ''' <param name="endDate">介護終了年月日</param>
    ''' <param name="careState">要介護状態</param>
    ''' <returns>要介護状態情報TO</returns>
    ''' <remarks></remarks>
    Private Function AssembleUserCareState(ByVal startDate As String, ByVal endDate As String, _
        ByVal careState As String) As UserCareState

        Dim userCareState As UserCareState
        ' Only combines the three strings with no validation, which is why btn_Down2_Click runs
        ' CheckData first.
        userCareState = New UserCareState(startDate, endDate, careState)

        Return userCareState

    End Function

    ''' <summary>
    ''' デフォルトモード
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetDefaultMode()

        ' Returns to add mode without re-enabling btn_Delete2; SetUserCareState does that when the
        ' grid has rows.
        Me.ClearData()
        Me.SetAllControlBackColor(Color.White)
        editting = False 'モードフラグ:追加
        Me.spr_KaigoList.TabStop = True

    End Sub

    ''' <summary>
    ''' 更新モードにする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateMode()

        ' Clears the fields before btn_Up2_Click reloads them. Deletion is disabled and the grid
        ' leaves the tab order while an edit is open.
        Me.ClearData()
        Me.SetAllControlBackColor(Color.White)
        Me.idt_HajimeNengetsu.Focus()
        Me.btn_Delete2.Enabled = False
        editting = True 'モードフラグ:更新
        Me.spr_KaigoList.TabStop = False

    End Sub

    ''' <summary>
    ''' ユーザー台帳情報をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ClearUserCareStateInfo()

        ' Unlike ClearData, this also empties the grid; currentUser and the editting flag are left
        ' unchanged.
        Me.ClearData() 'データクリア

        With Me.spr_KaigoList_Sheet1.Models.Data

            .RowCount = 0

        End With

    End Sub

    ''' <summary>
    ''' データクリア
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ClearData()

        '介護状態
        Me.idt_HajimeNengetsu.Value = Nothing
        Me.idt_OwariNengatsu.Value = Nothing
        Me.icmb_KaigoCondition.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' 全てのコントロールの色を変更します
    ''' </summary>
    ''' <param name="color"></param>
    ''' <remarks></remarks>
    Public Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)

        ' CheckData also calls this to clear earlier pink error markers before a new validation
        ' pass.
        Me.idt_HajimeNengetsu.BackColor = color      '開始年月日
        Me.idt_OwariNengatsu.BackColor = color       '終了年月日
        Me.icmb_KaigoCondition.BackColor = color   '要介護状態

    End Sub

    ''' <summary>
    ''' 入力中のデータがあるかを取得する
    ''' </summary>
    ''' <returns>戻り値が True の場合、入力中のデータ有り</returns>
    ''' <remarks></remarks>
    Friend Function IsEditting() As Boolean

        ' Returns True whenever edit mode is on, or in add mode when any of the three fields holds
        ' something.
        If Not editting AndAlso Me.icmb_KaigoCondition.Text.Equals(String.Empty) AndAlso _
         Me.idt_HajimeNengetsu.Value Is Nothing AndAlso Me.idt_OwariNengatsu.Value Is Nothing Then

            Return False

        End If

        Return True

    End Function

    ''' <summary>
    ''' ユーザー条件項目削除イベント
    ''' </summary>
    ''' <param name="sender">delete キーを押されたコントローラ</param>
    ''' <param name="e">キーイベント</param>
    ''' <remarks></remarks>
    Private Sub icmb_KaigoCondition_KeyDown(ByVal sender As System.Object, _
                                           ByVal e As System.Windows.Forms.KeyEventArgs) _
                                           Handles icmb_KaigoCondition.KeyDown

        ' The Delete key clears the combo selection, so the field can be emptied from the
        ' keyboard.
        If e.KeyCode = Windows.Forms.Keys.Delete Then
            'コンボボックスの削除
            Me.icmb_KaigoCondition.SelectedIndex = -1

        End If

    End Sub

    ''' <summary>
    ''' 対象の要介護状態を含む行を選択する
    ''' </summary>
    ''' <param name="userCareState">対象の要介護状態</param>
    ''' <remarks></remarks>
    Private Sub SelectUserCareStateRow(ByVal userCareState As UserCareState)

        ' Matches by start date only, relying on CheckData keeping start dates unique; if nothing
        ' matches, the selection made by SetUserCareState stays.
        With Me.spr_KaigoList_Sheet1.Models.Data

            Dim cStu As UserCareState
            Dim i As Integer
            Dim strDate As String
            For i = 0 To .RowCount - 1
                cStu = CType(.GetValue(i, 3), UserCareState)
                strDate = cStu.GetStartDate()

                If strDate.Equals(userCareState.GetStartDate()) Then

                    SelectUserCareStateRow(i)
                    Exit Sub

                End If
            Next

        End With

    End Sub

    '要介護状態の行をクリックした場合の処理
    Private Sub spr_KaigoList_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_KaigoList.CellClick

        ' A header click leaves the row unchanged and moves focus to btn_Down2.
        If e.ColumnHeader Then

            Me.ActiveControl = Me.btn_Down2     '次へボタンにフォーカスを移す
            Exit Sub

        End If

        ' Leaving an edit needs C002 confirmation. On Yes, the edit is dropped and the grid
        ' rebuilt, which selects row 0, so the clicked row is made active again afterwards.
        If editting Then

            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then

                Me.SetDefaultMode()
                SetUserCareState(currentUser)
                Me.spr_KaigoList_Sheet1.ClearSelection()
                Me.spr_KaigoList_Sheet1.ActiveRowIndex = e.Row
                Me.spr_KaigoList_Sheet1.AddSelection(e.Row, 0, 1, 3)

            Else

                ' Cancelling keeps the grid on the row being edited.
                e.Cancel = True
                Exit Sub

            End If

        Else

            ' In add mode a click only clears the input fields.
            Me.SetDefaultMode()

        End If

    End Sub

    '要介護状態の行をダブルクリックした場合の処理
    Private Sub spr_KaigoList_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_KaigoList.CellDoubleClick

        If e.ColumnHeader Then
            Me.ActiveControl = Me.btn_Down2     '次へボタンにフォーカスを移す
            Exit Sub
        End If

        '現在の要介護状態のデータをテキストボックスに設定し、更新モードにする
        Me.btn_Up2_Click(sender, e)
        ' btn_Up2_Click has loaded the row into edit mode here, including its C002 confirmation
        ' when an edit was already open, and the event is then cancelled.
        e.Cancel = True

    End Sub
End Class
End Namespace
