' Handles the care-level history panel and the form-target checkboxes of the user ledger form. The
' ▲ button, or a double-click on spr_KaigoList, copies the selected row into the date and code
' inputs. It also keeps that row in oldUserCareState while userCareStateEditting is True. The ▼
' button validates the inputs with CheckUserCareData and checks for overlaps, then adds a new
' UserCareState to currentUser or replaces the old one, reloads the list and returns the panel to
' its default mode. Validation failures travel as InvalidDataException, which carries a message
' code and the control to focus.
Imports Business.Ledger.MUser.TO
Imports UI.UIDataValidator
Imports Util

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 「ＧＯＴＯサービス実績」ボタンショートカットキー処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_GoService_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' サービス
        Me.tab_Main.SelectedIndex = 2
    End Sub

    ''' <summary>
    ''' 要介護情報デフォルト状態セット
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetUserCareDefaultMode()

        ' データクリア
        Me.ClearUserCareStateData()

        ' テキスト背景色クリア
        Me.SetUserCareStateAllControlBackColor(Color.White)

        ' 要介護情報の編集状態を初期化
        Me.userCareStateEditting = False

        ' 一覧を選択可能にする
        Me.spr_KaigoList.TabStop = True

        ' ツールチップセット
        Me.btn_Down2_Tip.SetToolTip(btn_Down2, "表示している要介護情報を保存します")
        Me.btn_Up2_Tip.SetToolTip(btn_Up2, "選択した要介護情報を呼び出します")

    End Sub

    ''' <summary>
    ''' 要介護状態Index変更時の状態セット
    ''' </summary>
    ''' <remarks>要介護状態Index変更の場合、日付変更でも変化する</remarks>
    Private Sub SetUserCareUpdateMode()

        ' データクリア
        Me.ClearUserCareStateData()

        ' テキスト背景色クリア
        Me.SetUserCareStateAllControlBackColor(Color.White)

        ' 削除ボタン使用不可
        btn_Delete2.Enabled = False

        ' 要介護情報の編集状態に
        Me.userCareStateEditting = True

        ' 一覧を選択不可にする
        Me.spr_KaigoList.TabStop = False

        ' 日付の適用開始月の入力
        If strIsRef = True Then

            ' 参照モードの場合は入力不可
            grp_TourokuInfo.Enabled = False

        Else

            ' 参照モードでない場合は入力可
            grp_TourokuInfo.Enabled = True


        End If


    End Sub

    ''' <summary>
    ''' 要介護情報入力チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckUserCareData()

        ' 要介護情報色クリア
        Me.SetUserCareStateAllControlBackColor(Color.White)


        'エラーのチェック
        '要介護情報コンボボックス
        CheckFirstSpeceRequire(Me.icmb_KaigoCondition)

        '要介護状態が"06"で終了年月日が未入力の場合、最大年月の末日をセットする
        If CType(icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String) = "06" Then
            ' For code "06", a blank end date is filled in before the required-field checks below,
            ' so a blank end date does not fail them. The filled value is the month returned by
            ' DateUtil.GetMaxJapaneseMonth with "31日" appended.
            If idt_OwariNengatsu.DominicalDate.Equals("") Then
                idt_OwariNengatsu.JapaneseDate = DateUtil.GetMaxJapaneseMonth() + "31日"
            End If
        End If


        '給付日▼Control チェック 
        CheckRequire(idt_HajimeNengetsu)
        CheckRequire(idt_OwariNengatsu)

        '給付日▼Control範囲チェック 
        CheckStartRange(idt_HajimeNengetsu, "19991001")
        ' The end date is range-checked against 20150401 here. The start date is checked against
        ' 19991001 here and again at the end with a limit that depends on the care code.
        CheckEndRange20150401(idt_OwariNengatsu, "20150401")
        CheckRange(idt_HajimeNengetsu, idt_OwariNengatsu, "認定終了年月日", "認定開始年月日")

        '終了年月日月までチェック（日を切り捨て）
        Dim owariNengatsu As String = DateUtil.ToDominicalDate(Me.idt_OwariNengatsu.JapaneseDate)
        ' The entered end date is turned into its month form and back. Per the note above, this
        ' drops the day, and only a date that comes back unchanged passes.
        Dim tmpNengatsuCheck As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(owariNengatsu), False)

        If Not owariNengatsu.Equals(tmpNengatsuCheck) Then
            Me.idt_OwariNengatsu.ComboColor = Color.Pink
            ' Throwing ends validation at this check. btn_Down2_Click catches the exception, shows
            ' WKN021 and focuses the end-date control.
            Throw New InvalidDataException("WKN021", idt_OwariNengatsu)
        Else
            Me.idt_OwariNengatsu.ComboColor = Color.White
        End If

        '開始年月と終了年月の期間チェック　
        If Not CType(icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String) = "06" Then
            '要介護状態が "06" 以外の時
            Dim hajimeNengetsu As DateTime = DateUtil.JapaneseCalendarParse(Me.idt_HajimeNengetsu.JapaneseDate, "ggyy年MM月dd日")
            ' Both dates are parsed from the era-based text with the pattern ggyy年MM月dd日, so
            ' months can be added with DateTime arithmetic.
            Dim owariNengetsu As DateTime = DateUtil.JapaneseCalendarParse(Me.idt_OwariNengatsu.JapaneseDate, "ggyy年MM月dd日")

            '追加（H30改正対応） 
            If Me.idt_HajimeNengetsu.DominicalDate.CompareTo("201804") < 0 Then
                ' The allowed span depends on the start date, compared as a string. "20180331"
                ' sorts below "201804" because its sixth character 3 is less than 4, so it gets 25
                ' months. "20180401" shares the prefix, sorts above it, and falls to the next
                ' branch.
                hajimeNengetsu = hajimeNengetsu.AddMonths(25)
            ElseIf Me.idt_HajimeNengetsu.DominicalDate.CompareTo("202104") < 0 Then
                ' Starts from 201804 up to before 202104 get 37 months. For example, 20190501 plus
                ' 37 months is 20220601.
                hajimeNengetsu = hajimeNengetsu.AddMonths(37)
            Else
                ' Starts from 202104 onward get 49 months.
                hajimeNengetsu = hajimeNengetsu.AddMonths(49)
            End If

            ' The end date may be at most the shifted start. With start 20190501 the limit is
            ' 20220601, so an end of 20220531 passes and 20220630 raises WKN022. Code "06" skips
            ' this span limit entirely.
            If hajimeNengetsu < owariNengetsu Then
                ' 開始年月が終了年月に対して期間が足りない
                Me.idt_OwariNengatsu.ComboColor = Color.Pink
                Throw New InvalidDataException("WKN022", idt_OwariNengatsu)
            Else
                Me.idt_OwariNengatsu.ComboColor = Color.White
            End If
        End If

        '要介護状態
        Dim userCareStates As IList = currentUser.GetUserCareStates()

        ' Start dates must be unique across currentUser's care states. Both tests below raise
        ' WK0015 on the start-date control.
        For j As Integer = 0 To userCareStates.Count - 1
            Dim cs As UserCareState

            cs = CType(userCareStates(j), UserCareState)

            ' When editing, the record being edited is still in the list. A match therefore counts
            ' only when the start date was changed away from oldUserCareState's, so keeping the
            ' record's own start date is allowed.
            If userCareStateEditting AndAlso _
                Not DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.JapaneseDate).Equals(oldUserCareState.GetStartDate) AndAlso _
                DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.JapaneseDate).Equals(cs.GetStartDate) Then
                Me.idt_HajimeNengetsu.ComboColor = Color.Pink

                Throw New InvalidDataException("WK0015", idt_HajimeNengetsu)

            End If
            ' When adding, nothing is excused: any existing record with the same start date is a
            ' duplicate.
            If userCareStateEditting = False AndAlso _
                DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.JapaneseDate).Equals(cs.GetStartDate) Then
                Me.idt_HajimeNengetsu.ComboColor = Color.Pink

                Throw New InvalidDataException("WK0015", idt_HajimeNengetsu)

            End If
        Next

        '要介護状態による開始年月日の範囲チェック
        Dim careStateCode As String = CType(icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String)
        ' The earliest allowed start depends on the selected code: 12 or 13 from 20060401
        ' (WKN121), 06 from 20150401 (WKN168), and every other code from 19991001 (WK0020). This
        ' runs last, so its message appears only after all earlier checks have passed.
        If careStateCode.Equals("12") OrElse careStateCode.Equals("13") Then
            CheckStartRange(idt_HajimeNengetsu, "20060401", "WKN121")
        ElseIf careStateCode.Equals("06") Then
            CheckStartRange(idt_HajimeNengetsu, "20150401", "WKN168")
        Else
            CheckStartRange(idt_HajimeNengetsu, "19991001", "WK0020")
        End If


    End Sub

    ''' <summary>
    ''' 要介護情報セット
    ''' </summary>
    ''' <remarks>編集する要介護情報の内容をフォームコントロールにセットする</remarks>
    Private Sub SetUserCareStateData()

        ' 選択レコードのインデックス
        Dim selectRowIndex As Integer

        '要介護履歴からのデータセットに変更（H30改正用改修）
        selectRowIndex = Me.spr_KaigoList.CurrentRow.Index

        ' 給付期間
        Me.idt_HajimeNengetsu.JapaneseDate = CStr(Me.spr_KaigoList.Rows(selectRowIndex).Cells(0).Value)
        Me.idt_OwariNengatsu.JapaneseDate = CStr(Me.spr_KaigoList.Rows(selectRowIndex).Cells(1).Value)
        ' Column 3 of each row holds the UserCareState object itself. The dates come from the
        ' display text in columns 0 and 1, while the care code is taken from this object.
        Dim userCareState As UserCareState = CType(Me.spr_KaigoList.Rows(selectRowIndex).Cells(3).Value, UserCareState)

        ' 要介護情報ＩＤセット
        Dim j As Integer
        ' The combo's SubItems hold the care codes in step with its Items. The first item whose
        ' code matches is selected; if none matches, the previous selection stays.
        For j = 0 To Me.icmb_KaigoCondition.Items.Count - 1
            If userCareState.GetCareStateCode().Equals(CType(Me.icmb_KaigoCondition.SubItems(j), String)) Then
                Me.icmb_KaigoCondition.SelectedIndex = j
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' 「▲」ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>要介護情報を更新する場合はここで編集前にデータをセット</remarks>
    Private Sub btn_Up2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' 参照モードの場合
        If Me.strIsRef = True Then

            ' 要介護情報更新モードに
            Me.SetUserCareUpdateMode()

            ' 更新確認をしない
            GoTo SetMode

        End If

        ' Outside reference mode, moving from one record being edited to another asks QKC002
        ' first. Declining leaves the current inputs and oldUserCareState untouched.
        If Me.userCareStateEditting Then

            '利用者台帳(要介護状態)の更新確認
            If (MessageBoxViewer.ShowDialog("QKC002") = DialogResult.Yes) Then
                '更新の場合

                ' 要介護情報更新モードに
                Me.SetUserCareUpdateMode()

            Else
                Exit Sub
            End If

        Else

            ' 要介護情報更新モードに
            Me.SetUserCareUpdateMode()

        End If

' Order matters here. SetUserCareUpdateMode clears the inputs and sets userCareStateEditting, then
' the selected row is captured as oldUserCareState for later comparisons, and only then are the
' inputs refilled from that row.
SetMode:

        ' 更新前要介護情報セット
        oldUserCareState = Me.GetSelectedUserCareState()

        ' 要介護情報セット
        Me.SetUserCareStateData()
        ' Clears any error colouring left on the combo by an earlier validation.
        Me.SetComboBoxBackColor(System.Drawing.Color.White, Me.icmb_KaigoCondition)

    End Sub

    ''' <summary>
    ''' 要介護情報クラス作成
    ''' </summary>
    ''' <param name="startDate">開始日</param>
    ''' <param name="endDate">終了日</param>
    ''' <param name="careState">要介護状態</param>
    ''' <remarks></remarks>
    Private Function AssembleUserCareState(ByVal startDate As String, ByVal endDate As String, ByVal careState As String) As UserCareState

        ' Only bundles the three values. No checks are made here; btn_Down2_Click runs
        ' CheckUserCareData before calling this.
        Return New UserCareState(startDate, endDate, careState)

    End Function

    ''' <summary>
    ''' 要介護情報日付重複チェック
    ''' </summary>
    ''' <returns>True:重複、False:重複なし</returns>
    ''' <remarks>
    ''' 更新の場合は更新前の自分自身のデータについてはチェックしない
    ''' </remarks>
    Private Function CheckDateOverlapping() As Boolean

        ' 入力された内容をセット
        Dim startDate As String = Util.DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.JapaneseDate)
        ' Both dates become Dominical-date strings and are compared with CompareTo, relying on
        ' string order matching date order.
        Dim endDate As String = Util.DateUtil.ToDominicalDate(Me.idt_OwariNengatsu.JapaneseDate)

        ' 日付が重複しているかチェックするロジック 
        ' （1）追加時   自分自身を除き、どれか1つでも日付が重複しているデータがあればエラー 
        ' （2）更新時   開始年月が当日に入ってきたら、自分自身が対象になるため、その自分自身のデータを除き、 
        ' 　　　　　　  どれか1つでも日付が重複しているデータがあればエラー 

        ' 日付が重複しているかチェック 
        ' ①編集時に、更新前のデータを編集いていない場合、整合性チェックは行わない 
        If (Me.userCareStateEditting AndAlso _
            Me.oldUserCareState.GetStartDate().Equals(startDate) AndAlso _
            Me.oldUserCareState.GetEndDate().Equals(endDate)) Then
            ' An edit that keeps both dates as they were cannot create a new overlap. The scan is
            ' skipped and False returned, even when the care code changed.
            Return False
        End If

        ' 要介護情報
        Dim userCareStates As IList = currentUser.GetUserCareStates()

        ' 全てのデータを参照してチェック 
        Dim i As Integer
        ' Returns True at the first overlapping record. A record overlaps when its end date is
        ' after the new start and on or before the new end, or when the new end is after its start
        ' and on or before its end. Example: existing 20180401–20200331 against new
        ' 20200101–20230331 puts the existing end 20200331 inside the new range, so the result is
        ' True.
        For i = 0 To userCareStates.Count - 1

            ' 現在の要介護情報
            Dim stateCode As UserCareState = CType(userCareStates(i), UserCareState)

            ' ②編集時に、更新前以外のデータを自分自身とした場合、整合性チェックは行わない 
            If (Me.userCareStateEditting AndAlso _
                stateCode.GetStartDate().Equals(Me.oldUserCareState.GetStartDate()) AndAlso _
                stateCode.GetEndDate().Equals(Me.oldUserCareState.GetEndDate()) AndAlso _
                stateCode.GetCareStateCode().Equals(Me.oldUserCareState.GetCareStateCode())) Then
                ' The record equal to oldUserCareState on start, end and code is the one being
                ' edited, so it is skipped.
                Me.idt_HajimeNengetsu.ComboColor = Color.White

                Continue For

            ElseIf (stateCode.GetEndDate().CompareTo(startDate) > 0 AndAlso stateCode.GetEndDate().CompareTo(endDate) <= 0) OrElse _
                   (endDate.CompareTo(stateCode.GetStartDate()) > 0 AndAlso endDate.CompareTo(stateCode.GetEndDate()) <= 0) Then
                Return True

            Else
                ' ②編集時に、整合性になるデータがあれば整合性のテェックから除外　
                Me.idt_HajimeNengetsu.ComboColor = Color.White

                Continue For

            End If
        Next

        ' No record met either overlap condition.
        Return False

    End Function

    ''' <summary>
    ''' 要介護情報正しい行を選択
    ''' </summary>
    ''' <param name="userCareState">選択したい要介護情報</param>
    ''' <remarks></remarks>
    Private Sub SelectUserCareStateRow(ByVal userCareState As UserCareState)

        ' ここは追加するたびに呼ばれる。一覧から開始年月日が同じのレコードを探す。
        ' 見つけたらその行を選択状態にする。
        Dim i As Integer

        ' Rows are matched by start date only, which CheckUserCareData keeps unique; the first
        ' match wins.
        For i = 0 To Me.spr_KaigoList.Rows.Count() - 1

            ' 開始年月日が同じであれば選択する
            If CType(spr_KaigoList.Rows(i).Cells(3).Value, UserCareState).GetStartDate().Equals(userCareState.GetStartDate()) Then

                ' Passes the row index to the Integer overload of this method, which does the
                ' actual selection.
                Me.SelectUserCareStateRow(i)
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' 「▼」ボタンクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>要介護情報を更新する場合はここで編集候補に上がっていたデータを削除する</remarks>
    Private Sub btn_Down2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Any InvalidDataException from validation lands in the Catch below, so nothing is added
        ' or removed when an input is rejected.
        Try

            ' 入力チェック
            Me.CheckUserCareData()


            ' The values are read only after CheckUserCareData has passed. The new record is built
            ' before any list change, so the same object is both stored and later used to find its
            ' row.
            Dim sYmd As String = Util.DateUtil.ToDominicalDate(Me.idt_HajimeNengetsu.JapaneseDate)
            Dim eYmd As String = Util.DateUtil.ToDominicalDate(Me.idt_OwariNengatsu.JapaneseDate)
            Dim careStateCode As String = CType(Me.icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String)
            'データ作成
            Dim newUserCareState As UserCareState = Me.AssembleUserCareState(sYmd, eYmd, careStateCode)

            ' 既存データチェック
            If Me.userCareStateEditting Then
                ' ●更新の場合

                If Me.CheckDateOverlapping() Then
                    ' 開始年月が既存データに入ってきた
                    If (MessageBoxViewer.ShowDialog("QKC010") = DialogResult.No) Then
                        ' 操作をキャンセル
                        Exit Sub
                    End If

                    ' 過去の履歴を編集するために、データを削除し、追加する
                    If Not CType(Me.icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String).Equals(Me.oldUserCareState.GetCareStateCode()) Then
                        ' When the overlap is accepted and the care code also changed, WKW015 is
                        ' asked as well. Either way the old record is removed and the new one
                        ' added in its place.
                        If (MessageBoxViewer.ShowDialog("WKW015") = DialogResult.No) Then
                            ' 操作をキャンセル
                            Exit Sub
                        End If
                        currentUser.RemoveUserCareState(Me.oldUserCareState)
                        currentUser.AddUserCareState(newUserCareState)

                    Else
                        ' With an unchanged code, the QKC010 answer alone is enough before
                        ' replacing the record.
                        currentUser.RemoveUserCareState(Me.oldUserCareState)
                        currentUser.AddUserCareState(newUserCareState)

                    End If

                Else

                    ' With no overlap but a different code, WKW015 confirms the change, then the
                    ' old record is replaced.
                    If Not CType(Me.icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String).Equals(Me.oldUserCareState.GetCareStateCode()) Then
                        ' 開始年月が既存データに入ってこない、要介護状態だけの編集すると、
                        '　該当データを削除し、追加する
                        If (MessageBoxViewer.ShowDialog("WKW015") = DialogResult.No) Then
                            ' 操作をキャンセル
                            Exit Sub
                        End If
                        currentUser.RemoveUserCareState(Me.oldUserCareState)
                        currentUser.AddUserCareState(newUserCareState)

                    Else
                        ' 要介護状態が同じで期間が変わった場合
                        If Not Me.oldUserCareState.GetStartDate().Equals(newUserCareState.GetStartDate()) OrElse _
                        Not Me.oldUserCareState.GetEndDate().Equals(newUserCareState.GetEndDate()) Then

                            ' Same code with changed dates is confirmed with QKC009. If neither
                            ' the code nor the dates changed, no branch touches currentUser, and
                            ' the code after the If only reloads the list and resets the mode.
                            If (MessageBoxViewer.ShowDialog("QKC009") = DialogResult.Yes) Then
                                '利用者台帳(要介護状態)の更新確認
                                '更新の場合
                                currentUser.RemoveUserCareState(Me.oldUserCareState)
                                currentUser.AddUserCareState(newUserCareState)

                            Else
                                ' 操作をキャンセル
                                Exit Sub

                            End If
                        End If
                    End If

                End If

            Else
                ' ●追加の場合

                ' 日付が重複しているかチェック 
                If Me.CheckDateOverlapping() Then
                    ' 重複している
                    If (MessageBoxViewer.ShowDialog("QKC010") = DialogResult.No) Then
                        ' 操作をキャンセル
                        Exit Sub
                    End If

                End If

                ' 追加
                currentUser.AddUserCareState(newUserCareState)

            End If

            ' 画面の要介護情報をセット
            SetUserCareState(currentUser)

            ' 正しい行を選択している状態にする
            Me.SelectUserCareStateRow(newUserCareState)

            '画面を追加モードにする
            SetUserCareStateDefaultMode()

        Catch ex As InvalidDataException

            ' Some message codes take parameters, so the dialog is shown with them when the
            ' exception carries any.
            If (ex.GetParams IsNot Nothing) Then
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode())
            End If
            ' Focus returns to the control named in the exception, such as idt_OwariNengatsu for
            ' WKN021 or WKN022.
            If (ex.GetControl IsNot Nothing) Then
                ex.GetControl.Focus()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 削除をクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Delete2_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Removes the record in the current row after QKC003 is confirmed. The list is then
        ' rebuilt from currentUser rather than by deleting the grid row.
        If (MessageBoxViewer.ShowDialog("QKC003") = DialogResult.Yes) Then

            '利用者台帳(要介護状態)の更新確認
            '削除の場合

            ' クリック時のレコードをインデックスに
            Dim selectRowIndex As Integer
            selectRowIndex = Me.spr_KaigoList.CurrentRow.Index

            ' 要介護情報を削除
            currentUser.RemoveUserCareState(Me.GetSelectedUserCareState())

            ' ユーザの要介護情報をセットする
            Me.SetUserCareState(currentUser)

            ' デフォルトモードに
            Me.SetUserCareStateDefaultMode()

        End If

    End Sub

    ''' <summary>
    ''' 選択されている要介護情報を取得する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetSelectedUserCareState() As UserCareState

        ' クリック時のレコードをインデックスに
        Dim selectRowIndex As Integer
        ' Expects spr_KaigoList to have a current row. The UserCareState is read from column 3, as
        ' SetUserCareStateData also does.
        selectRowIndex = Me.spr_KaigoList.CurrentRow.Index

        Return CType(spr_KaigoList.Rows(selectRowIndex).Cells(3).Value, UserCareState)

    End Function

    ''' <summary>
    ''' 要介護一覧ダブルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KaigoList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        '詳細
        If e.RowIndex < 0 Then

            ' スプレッドの行番号がタイトル部ならば
            ' 詳細ボタンにフォーカス移動
            Me.ActiveControl = btn_Down2
            ' A double-click on the header row (RowIndex -1) only moves focus to the ▼ button and
            ' loads nothing.
            Exit Sub

        End If

        ' スプレッドをクリアし、ダブルクリックした行を選択状態にする
        spr_KaigoList.ClearSelection()
        ' The clicked row's first cell is selected before btn_Up2_Click runs, which reads the
        ' record through CurrentRow.
        Me.spr_KaigoList.Rows(e.RowIndex).Cells(0).Selected = True

        ' イベント起動
        btn_Up2_Click(sender, e)


    End Sub

    ''' <summary>
    ''' 要介護状態一覧クリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KaigoList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)

        ' Header clicks are ignored. A body click only selects the row's first cell and resets the
        ' combo colour; it does not load the record.
        If e.RowIndex >= 0 Then
            ' クリック対象のレコードを選択状態にする
            spr_KaigoList.ClearSelection()
            Me.spr_KaigoList.Rows(e.RowIndex).Cells(0).Selected = True

            '要介護状態
            Me.SetComboBoxBackColor(Color.White, Me.icmb_KaigoCondition)

        End If

    End Sub


    ''' <summary>
    ''' Any change to either date, like a change of care code below, goes through
    ''' setUserCareStateIetmChangedMode.
    ''' </summary>
    Private Sub idt_HajimeNengetsu_DateChanged() Handles idt_HajimeNengetsu.DateChanged
        Me.setUserCareStateIetmChangedMode()
    End Sub

    Private Sub idt_OwariNengatsu_DateChanged() Handles idt_OwariNengatsu.DateChanged
        Me.setUserCareStateIetmChangedMode()
    End Sub

    Private Sub icmb_KaigoCondition_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KaigoCondition.KeyDown
        ' Delete sets the combo selection to -1. The SelectedIndexChanged handler below guards
        ' against that value before reading SubItems.
        If e.KeyCode = Keys.Delete Then
            ' DELETEキーなら一旦クリア
            Me.icmb_KaigoCondition.SelectedIndex = -1
        End If

    End Sub

    Private Sub icmb_KaigoCondition_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_KaigoCondition.SelectedIndexChanged

        If strIsRef = False Then
            ' SelectedItem is checked first. Because of AndAlso, an empty or cleared selection
            ' stops before SubItems is indexed with -1 and falls to the Else branch.
            If Not String.IsNullOrEmpty(CType(icmb_KaigoCondition.SelectedItem, String)) AndAlso _
                Not CType(icmb_KaigoCondition.SubItems(icmb_KaigoCondition.SelectedIndex), String).Equals("06") Then
                '要介護状態が"06"以外の場合、要介護の背景を緑にする
                Me.Label1.BackColor = System.Drawing.Color.Lime
                ' Any code other than 06 makes Label1 lime and bold. Label1's look is left alone
                ' in reference mode.
                Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                '元に戻す
                Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                ' Light cyan (192, 255, 255) with regular weight is the restored look.
                Me.Label1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

        ' Runs in reference mode too, after every selection change, including a cleared one.
        setUserCareStateIetmChangedMode()

    End Sub

    Private Sub chk_KyufuKanrihyo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_KyufuKanrihyo.CheckedChanged
        ' Writes this checkbox's state into the UserService flag kyufuKanri before the dependent
        ' inputs are recalculated.
        currentUser.GetUserService().SetTargetForm(UserService.TargetForm.kyufuKanri, chk_KyufuKanrihyo.Checked)

        Me.SetKyotakuServiceEnabled()

        ' Only this handler also ties idt_KeiyakuBi's Enabled state to its own checkbox.
        If chk_KyufuKanrihyo.Checked Then
            Me.idt_KeiyakuBi.Enabled = True '契約日を黒くする
        Else
            Me.idt_KeiyakuBi.Enabled = False
        End If

        '全てのチェックボックスのチェックがはずされている場合、
        '区分番号、事業所、給付日付、契約日を無効にする

        ' チェックが1つでも入っていると true
        Dim existChecked As Boolean = False

        ' 対象チェック
        For Each c As Control In Me.grp_Youshiki.Controls
            ' Every control in grp_Youshiki must be a CheckBox, because DirectCast throws
            ' InvalidCastException otherwise. The loop stops at the first checked box other than
            ' chk_Yoshiki8, 9 and 10.
            If IsNothing(c) Then
                Continue For
            End If

            ' 自費、対象外のチェックはここでは対象としない
            If c.Name = Me.chk_Yoshiki8.Name OrElse _
               c.Name = Me.chk_Yoshiki9.Name OrElse _
               c.Name = Me.chk_Yoshiki10.Name Then
                Continue For
            End If

            ' 1つでもあれば対象
            Dim tempCheck As CheckBox = DirectCast(c, CheckBox)
            If IsNothing(tempCheck) OrElse tempCheck.Checked = False Then
                Continue For
            End If

            existChecked = True
            ' チェック入っている
            Exit For

        Next

        ' When no counted box is checked, both combos are cleared to -1, both date inputs are
        ' emptied, and both era selectors are set to index 1.
        If existChecked = False Then

            ' 対象があっても表示しないつもりなので、区分番号、事業所、年月日を
            ' デフォルト状態にする
            Me.icmb_KubunNo.SelectedIndex = -1
            Me.icmb_Jigyosyo.SelectedIndex = -1
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        End If

        ' SetKyotakuServiceEnabled runs a second time, now with the updated UserService and after
        ' the clearing above. icmb_KubunNo_ChangedMode then runs with the cleared or kept
        ' selection.
        Me.SetKyotakuServiceEnabled(currentUser.GetUserService())
        icmb_KubunNo_ChangedMode()

        '入力エラーチェックのため追加（H30.5.17） 
        If strIsRef = False Then
            ' Unlike the loop above, this test includes chk_Yoshiki8, 9 and 10.
            ' lbl_MinyuryokuService shows only when all nine boxes are unchecked, and only outside
            ' reference mode.
            If chk_KyufuKanrihyo.Checked = False AndAlso _
                chk_Yoshiki2.Checked = False AndAlso _
                chk_Yoshiki3.Checked = False AndAlso _
                chk_Yoshiki4.Checked = False AndAlso _
                chk_Yoshiki5.Checked = False AndAlso _
                chk_Yoshiki6.Checked = False AndAlso _
                chk_Yoshiki8.Checked = False AndAlso _
                chk_Yoshiki9.Checked = False AndAlso _
                chk_Yoshiki10.Checked = False Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    Private Sub chk_Yoshiki2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki2.CheckedChanged
        ' Same sequence as the chk_KyufuKanrihyo handler, with flag youshiki2 and without touching
        ' idt_KeiyakuBi.Enabled.
        currentUser.GetUserService().SetTargetForm(UserService.TargetForm.youshiki2, chk_Yoshiki2.Checked)

        Me.SetKyotakuServiceEnabled()

        '全てのチェックボックスのチェックがはずされている場合、
        '区分番号、事業所、給付日付、契約日を無効にする

        ' チェックが1つでも入っていると true
        Dim existChecked As Boolean = False

        ' 対象チェック
        For Each c As Control In Me.grp_Youshiki.Controls
            If IsNothing(c) Then
                Continue For
            End If

            ' 自費、対象外のチェックはここでは対象としない
            If c.Name = Me.chk_Yoshiki8.Name OrElse _
               c.Name = Me.chk_Yoshiki9.Name OrElse _
               c.Name = Me.chk_Yoshiki10.Name Then
                Continue For
            End If

            ' 1つでもあれば対象
            Dim tempCheck As CheckBox = DirectCast(c, CheckBox)
            If IsNothing(tempCheck) OrElse tempCheck.Checked = False Then
                Continue For
            End If

            existChecked = True
            ' チェック入っている
            Exit For

        Next

        ' The clearing depends on the whole group, not on the box just changed: it happens
        ' whenever no counted box in grp_Youshiki is checked.
        If existChecked = False Then

            ' 対象があっても表示しないつもりなので、区分番号、事業所、年月日を
            ' デフォルト状態にする
            Me.icmb_KubunNo.SelectedIndex = -1
            Me.icmb_Jigyosyo.SelectedIndex = -1
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        End If

        Me.SetKyotakuServiceEnabled(currentUser.GetUserService())
        icmb_KubunNo_ChangedMode()

        '入力エラーチェックのため追加（H30.5.17） 
        If strIsRef = False Then
            If chk_KyufuKanrihyo.Checked = False AndAlso _
                chk_Yoshiki2.Checked = False AndAlso _
                chk_Yoshiki3.Checked = False AndAlso _
                chk_Yoshiki4.Checked = False AndAlso _
                chk_Yoshiki5.Checked = False AndAlso _
                chk_Yoshiki6.Checked = False AndAlso _
                chk_Yoshiki8.Checked = False AndAlso _
                chk_Yoshiki9.Checked = False AndAlso _
                chk_Yoshiki10.Checked = False Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    Private Sub chk_Yoshiki3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki3.CheckedChanged
        ' Same sequence as the chk_Yoshiki2 handler, with flag youshiki3.
        currentUser.GetUserService().SetTargetForm(UserService.TargetForm.youshiki3, chk_Yoshiki3.Checked)

        Me.SetKyotakuServiceEnabled()

        '全てのチェックボックスのチェックがはずされている場合、
        '区分番号、事業所、給付日付、契約日を無効にする

        ' チェックが1つでも入っていると true
        Dim existChecked As Boolean = False

        ' 対象チェック
        For Each c As Control In Me.grp_Youshiki.Controls
            If IsNothing(c) Then
                Continue For
            End If

            ' 自費、対象外のチェックはここでは対象としない
            If c.Name = Me.chk_Yoshiki8.Name OrElse _
               c.Name = Me.chk_Yoshiki9.Name OrElse _
               c.Name = Me.chk_Yoshiki10.Name Then
                Continue For
            End If

            ' 1つでもあれば対象
            Dim tempCheck As CheckBox = DirectCast(c, CheckBox)
            If IsNothing(tempCheck) OrElse tempCheck.Checked = False Then
                Continue For
            End If

            existChecked = True
            ' チェック入っている
            Exit For

        Next

        ' Example: unchecking chk_Yoshiki3 while the only other checked box is chk_Yoshiki8 still
        ' clears these inputs, because chk_Yoshiki8 is not counted. lbl_MinyuryokuService stays
        ' hidden, because the test below does count it.
        If existChecked = False Then

            ' 対象があっても表示しないつもりなので、区分番号、事業所、年月日を
            ' デフォルト状態にする
            Me.icmb_KubunNo.SelectedIndex = -1
            Me.icmb_Jigyosyo.SelectedIndex = -1
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        End If

        Me.SetKyotakuServiceEnabled(currentUser.GetUserService())
        icmb_KubunNo_ChangedMode()

        '入力エラーチェックのため追加（H30.5.17） 
        If strIsRef = False Then
            If chk_KyufuKanrihyo.Checked = False AndAlso _
                chk_Yoshiki2.Checked = False AndAlso _
                chk_Yoshiki3.Checked = False AndAlso _
                chk_Yoshiki4.Checked = False AndAlso _
                chk_Yoshiki5.Checked = False AndAlso _
                chk_Yoshiki6.Checked = False AndAlso _
                chk_Yoshiki8.Checked = False AndAlso _
                chk_Yoshiki9.Checked = False AndAlso _
                chk_Yoshiki10.Checked = False Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    Private Sub chk_Yoshiki4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki4.CheckedChanged
        ' Same sequence as the chk_Yoshiki2 handler, with flag youshiki4.
        currentUser.GetUserService().SetTargetForm(UserService.TargetForm.youshiki4, chk_Yoshiki4.Checked)

        Me.SetKyotakuServiceEnabled()

        '全てのチェックボックスのチェックがはずされている場合、
        '区分番号、事業所、給付日付、契約日を無効にする

        ' チェックが1つでも入っていると true
        Dim existChecked As Boolean = False

        ' 対象チェック
        For Each c As Control In Me.grp_Youshiki.Controls
            If IsNothing(c) Then
                Continue For
            End If

            ' 自費、対象外のチェックはここでは対象としない
            If c.Name = Me.chk_Yoshiki8.Name OrElse _
               c.Name = Me.chk_Yoshiki9.Name OrElse _
               c.Name = Me.chk_Yoshiki10.Name Then
                Continue For
            End If

            ' 1つでもあれば対象
            Dim tempCheck As CheckBox = DirectCast(c, CheckBox)
            If IsNothing(tempCheck) OrElse tempCheck.Checked = False Then
                Continue For
            End If

            existChecked = True
            ' チェック入っている
            Exit For

        Next

        If existChecked = False Then

            ' 対象があっても表示しないつもりなので、区分番号、事業所、年月日を
            ' デフォルト状態にする
            Me.icmb_KubunNo.SelectedIndex = -1
            Me.icmb_Jigyosyo.SelectedIndex = -1
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        End If

        Me.SetKyotakuServiceEnabled(currentUser.GetUserService())
        icmb_KubunNo_ChangedMode()

        '入力エラーチェックのため追加（H30.5.17） 
        If strIsRef = False Then
            ' The label is recomputed from the current state of all nine boxes, so the result does
            ' not depend on which box raised the event.
            If chk_KyufuKanrihyo.Checked = False AndAlso _
                chk_Yoshiki2.Checked = False AndAlso _
                chk_Yoshiki3.Checked = False AndAlso _
                chk_Yoshiki4.Checked = False AndAlso _
                chk_Yoshiki5.Checked = False AndAlso _
                chk_Yoshiki6.Checked = False AndAlso _
                chk_Yoshiki8.Checked = False AndAlso _
                chk_Yoshiki9.Checked = False AndAlso _
                chk_Yoshiki10.Checked = False Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If


    End Sub

    Private Sub chk_Yoshiki5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki5.CheckedChanged
        ' Same sequence as the chk_Yoshiki2 handler, with flag youshiki5.
        currentUser.GetUserService().SetTargetForm(UserService.TargetForm.youshiki5, chk_Yoshiki5.Checked)

        Me.SetKyotakuServiceEnabled()

        '全てのチェックボックスのチェックがはずされている場合、
        '区分番号、事業所、給付日付、契約日を無効にする

        ' チェックが1つでも入っていると true
        Dim existChecked As Boolean = False

        ' 対象チェック
        For Each c As Control In Me.grp_Youshiki.Controls
            If IsNothing(c) Then
                Continue For
            End If

            ' 自費、対象外のチェックはここでは対象としない
            If c.Name = Me.chk_Yoshiki8.Name OrElse _
               c.Name = Me.chk_Yoshiki9.Name OrElse _
               c.Name = Me.chk_Yoshiki10.Name Then
                Continue For
            End If

            ' 1つでもあれば対象
            Dim tempCheck As CheckBox = DirectCast(c, CheckBox)
            If IsNothing(tempCheck) OrElse tempCheck.Checked = False Then
                Continue For
            End If

            existChecked = True
            ' チェック入っている
            Exit For

        Next

        If existChecked = False Then

            ' 対象があっても表示しないつもりなので、区分番号、事業所、年月日を
            ' デフォルト状態にする
            Me.icmb_KubunNo.SelectedIndex = -1
            Me.icmb_Jigyosyo.SelectedIndex = -1
            Me.idt_Nengappi.DominicalDate = String.Empty
            Me.idt_KeiyakuBi.DominicalDate = String.Empty
            Me.idt_Nengappi.Gengou.SelectedIndex = 1
            Me.idt_KeiyakuBi.Gengou.SelectedIndex = 1

        End If

        ' Called after the UserService flag was updated above, so the enabled states follow the
        ' new checkbox value.
        Me.SetKyotakuServiceEnabled(currentUser.GetUserService())
        icmb_KubunNo_ChangedMode()

        '入力エラーチェックのため追加（H30.5.17） 
        If strIsRef = False Then
            If chk_KyufuKanrihyo.Checked = False AndAlso _
                chk_Yoshiki2.Checked = False AndAlso _
                chk_Yoshiki3.Checked = False AndAlso _
                chk_Yoshiki4.Checked = False AndAlso _
                chk_Yoshiki5.Checked = False AndAlso _
                chk_Yoshiki6.Checked = False AndAlso _
                chk_Yoshiki8.Checked = False AndAlso _
                chk_Yoshiki9.Checked = False AndAlso _
                chk_Yoshiki10.Checked = False Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If


    End Sub

End Class
End Namespace
