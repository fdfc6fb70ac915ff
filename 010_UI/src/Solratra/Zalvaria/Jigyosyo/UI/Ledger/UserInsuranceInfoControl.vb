' A Windows Forms control for editing one user's list of insurance periods, each with a start
' month, an end month and a benefit rate, shown in a spread grid. SetUserInsurances(User) loads
' the list, and every add, modify or delete redraws the grid from currentUser.GetUserInsurances().
' The Up button or a double-click copies the active row into the input fields and enters update
' mode. The Down button validates the fields with CheckData, builds a new object with
' AssembleUserInsurance, then adds it or modifies the user's list. The editting flag, shared by
' all handlers, decides add versus modify, whether the overlap check runs, and whether grid clicks
' first ask for confirmation.
Imports System.Collections
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Controller
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserInsuranceInfoControl

#Region "フィールド"

    ''' <summary>
    ''' True only between SetUpdateMode and the next SetDefaultMode or load. btn_Down reads it to
    ''' choose ModifyUserInsurance over AddUserInsurance, CheckData reads it to skip the overlap
    ''' check, and the click handlers read it to show the C002 prompt.
    ''' </summary>
    Private editting As Boolean = False

    ''' <summary>
    ''' Set only by SetUserInsurances(User). The Down, Delete and cell-click handlers use it without
    ''' a Nothing check, so a user must be loaded before those buttons are used.
    ''' </summary>
    Private currentUser As User

    ''' <summary>
    ''' ClearData writes these placeholder texts into the month fields, and IsEditting compares the
    ''' fields against the same strings. Any change here therefore affects both methods.
    ''' </summary>
    Private Const InitialSNengetsu As String = "平成__年__月"
    Private Const InitialENengetsu As String = "平成__年__月"
    ''' <summary>
    ''' The default rate shown after a clear. IsEditting treats the text "90" as untouched input.
    ''' </summary>
    Private Const InitialKyufuritsu As Integer = 90

#End Region

#Region "イニシャライザとプロパティとアクセサ"

    ''' =========================================================================
    ''' <summary>
    ''' コントロールのインスタンスを生成します。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region "パブリックメソッド"

    ''' =========================================================================
    ''' <summary>
    ''' データを設定します。
    ''' </summary>
    ''' <param name="user">利用者オブジェクト</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Friend Sub SetUserInsurances(ByVal user As User)
        ' Kept so the button handlers can later add to, modify or remove from this user's
        ' insurance list.
        currentUser = user
        ' Loading a user starts in new-entry mode, so the next Down click adds a new entry.
        editting = False
        ' Calls the IList overload, which rebuilds the grid and selects row 0.
        SetUserInsurances(user.GetUserInsurances())
    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 表示をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Friend Sub ClearUserInsuranceInfo()
        ' Resets the fields to their placeholders and removes every grid row. The button enabled
        ' states are left as they are.
        ClearData()

        With spr_HokenList_Sheet1.Models.Data
            .RowCount = 0
        End With
    End Sub

#End Region

#Region "プライベートメソッド"

    ''' =========================================================================
    ''' <summary>
    ''' アップボタンのクリックイベントハンドラです。
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click

        ' If an edit is already in progress, C002 asks before discarding it. Any answer other than
        ' Yes leaves the current field contents and mode unchanged. Both branches then enter
        ' update mode.
        If editting = True Then
            If MessageBoxViewer.ShowDialog("C002") <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
            SetUpdateMode()
        Else
            SetUpdateMode()
        End If

        ' Clearing first also resets any error highlight left by an earlier validation, before the
        ' active row's values are copied into the fields.
        ClearData()
        SetUserInsuranceData()

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' ダウンボタンのクリックイベントハンドラです。
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        ' Only InvalidDataException is handled here: it shows the message code and focuses the
        ' offending control when one is given. Nothing is added or modified in that case.
        Try
            '入力データをチェックする
            CheckData()

            '保険情報オブジェクトに入力された値を詰める
            Dim newUserInsurance As UserInsurance = AssembleUserInsurance()

            ' In update mode the C009 confirmation must be answered Yes. Otherwise the handler
            ' exits, keeping the entered values and staying in update mode.
            If editting = True Then
                If MessageBoxViewer.ShowDialog("C009") <> System.Windows.Forms.DialogResult.Yes Then Exit Sub
                currentUser.ModifyUserInsurance(newUserInsurance)
            Else
                '利用者オブジェクトに保険情報オブジェクトを追加する
                currentUser.AddUserInsurance(newUserInsurance)
            End If
            '画面表示をアップデートする
            SetUserInsurances(currentUser.GetUserInsurances())
            '追加した行を選択する
            SelectUserInsuranceRow(newUserInsurance)

            '新規入力モードにする
            SetDefaultMode()

            ' Scrolls the grid so the reselected row is visible.
            spr_HokenList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        End Try

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 行削除ボタンのクリックイベントハンドラです。
    ''' </summary>
    ''' <param name="sender">送信元オブジェクト</param>
    ''' <param name="e">イベント</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        ' The removed object is the one stored in column 3 of the active row, read by
        ' GetSelectedUserInsurance. After the redraw, row 0 becomes selected.
        If MessageBoxViewer.ShowDialog("C003") = System.Windows.Forms.DialogResult.Yes Then
            '削除する行を記憶する
            Dim oldRowIndex As Integer = spr_HokenList_Sheet1.ActiveRowIndex

            '利用者オブジェクトから保険情報オブジェクトを削除する
            currentUser.RemoveUserInsurance(GetSelectedUserInsurance())

            '画面表示をアップデートする
            SetUserInsurances(currentUser.GetUserInsurances())

            '新規入力モードにする
            SetDefaultMode()
        End If
    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 新規入力モードに設定します。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Friend Sub SetDefaultMode()

        ' Both month fields are re-enabled because SetUserInsuranceData locks them. btn_Delete is
        ' not touched here; it is re-enabled by SetUserInsurances or by selection changes.
        ClearData()
        ied_SNengetsu.Enabled = True
        ied_ENengetsu.Enabled = True
        SetAllControlBackColor(Color.White)
        ied_SNengetsu.Focus()
        editting = False
        spr_HokenList.TabStop = True

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 更新モードに設定します。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub SetUpdateMode()

        ' Delete stays off while a row is open for editing, and the grid leaves the tab order.
        ' SetDefaultMode restores the tab stop.
        btn_Delete.Enabled = False
        editting = True
        spr_HokenList.TabStop = False

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 保険情報を設定します。
    ''' </summary>
    ''' <param name="userInsurances">保険情報のリスト</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub SetUserInsurances(ByVal userInsurances As IList)

        With spr_HokenList_Sheet1.Models.Data
            ' Setting RowCount to 0 before resizing drops every old row, so no values from the
            ' previous list remain in the grid.
            .RowCount = 0
            .RowCount = userInsurances.Count
            For n As Integer = 0 To .RowCount - 1
                Dim userInsurance As UserInsurance = DirectCast(userInsurances(n), UserInsurance)
                ' Columns 0 and 1 hold Japanese-era month text. CheckData and
                ' SelectUserInsuranceRow convert this text back through DateUtil when they need
                ' comparable values.
                .SetValue(n, 0, DateUtil.ToJapaneseMonth(userInsurance.GetStartMonth()))
                .SetValue(n, 1, DateUtil.ToJapaneseMonth(userInsurance.GetEndMonth()))
                ' The rate is stored as an integer percent. For example, 90 becomes 0.9, which is
                ' formatted as "90%".
                .SetValue(n, 2, Format(userInsurance.GetBenefitRate() / 100, "##0%"))
                ' Column 3 keeps the object itself, so GetSelectedUserInsurance can return it
                ' without parsing the displayed text.
                .SetValue(n, 3, userInsurance)
            Next
        End With
        ' A non-empty list selects row 0 and then enables both Up and Delete. An empty list
        ' disables both buttons, since each of them needs an active row.
        If spr_HokenList_Sheet1.Models.Data.RowCount > 0 Then
            SelectUserInsuranceRow(0)
            btn_Up.Enabled = True
            btn_Delete.Enabled = True
        Else
            btn_Up.Enabled = False
            btn_Delete.Enabled = False
        End If

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 保険情報を表示します。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub SetUserInsuranceData()
        ' The months come from the displayed text in columns 0 and 1. The rate comes from the
        ' stored object, so the field receives a plain number such as "90" rather than the
        ' formatted "90%".
        Dim rowIndex As Integer = spr_HokenList_Sheet1.ActiveRowIndex
        With spr_HokenList_Sheet1.Models.Data
            ied_SNengetsu.Text = .GetValue(rowIndex, 0).ToString()
            ied_ENengetsu.Text = .GetValue(rowIndex, 1).ToString()

            icmb_Kyufuritsu.Text = GetSelectedUserInsurance().GetBenefitRate().ToString()

            '1行目の場合は開始年月を編集不可にする
            If rowIndex.ToString.Equals("0") Then
                ' The start month is locked in both branches; only the end month differs. It stays
                ' editable on row 0 and is locked on any later row, where only the rate can be
                ' changed.
                ied_SNengetsu.Enabled = False
                ied_ENengetsu.Enabled = True
            Else
                ied_SNengetsu.Enabled = False
                ied_ENengetsu.Enabled = False
            End If

        End With
    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 入力データをチェックします。異常がある場合は InvalidDataException をスローします。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub CheckData()

        '背景色を白にする
        SetAllControlBackColor(Color.White)

        '必須入力チェック
        UIDataValidator.CheckRequire(ied_SNengetsu)
        UIDataValidator.CheckRequire(ied_ENengetsu)

        '期間最小値チェック
        '2000/04/01以降
        UIDataValidator.CheckStartRange(ied_SNengetsu, "20000401")
        UIDataValidator.CheckStartRange(ied_ENengetsu, "20000401")

        '期間の正当チェック
        UIDataValidator.CheckRange(ied_SNengetsu, ied_ENengetsu)

        ' Filled after the range checks and used only for the rule that ties the rate to the start
        ' date.
        Dim intsyuKyufuritsu As Integer
        ' The overlap check runs only for new entries. In update mode the grid still contains the
        ' row being edited, so its own period would be reported. Each row's months are converted
        ' to dominical dates, and the first overlapping row raises W014.
        If editting = False Then
            '重複チェック
            With spr_HokenList_Sheet1.Models.Data
                For i As Integer = 0 To .RowCount - 1
                    Dim hidSNengetsu As String = DateUtil.ToDominicalDate(.GetValue(i, 0).ToString(), True)
                    Dim hidENengetsu As String = DateUtil.ToDominicalDate(.GetValue(i, 1).ToString(), False)
                    UIDataValidator.CheckOverlapping(ied_SNengetsu, ied_ENengetsu, hidSNengetsu, hidENengetsu, "W014")
                Next
            End With
        End If

        '給付率チェック
        UIDataValidator.CheckRequire(icmb_Kyufuritsu.Text, icmb_Kyufuritsu)

        ' A rate of 0 is accepted without the range check, and its highlight is simply cleared.
        ' Any other value must lie between 70 and 100, or N025 is raised.
        If CInt(icmb_Kyufuritsu.Text) = 0 Then
            icmb_Kyufuritsu.BackColor = Color.White
        Else
            UIDataValidator.CheckRange(icmb_Kyufuritsu, 70, 100, "N025")
        End If

        '給付率が80%～89%までの場合は適用開始年月日が2015年8月1日以降でないとエラー
        intsyuKyufuritsu = CInt(IIf(String.IsNullOrEmpty(icmb_Kyufuritsu.Text.Trim()), 0, CInt(icmb_Kyufuritsu.Text)))
        ' For example, a rate of 85 with a start month of 2015-07 raises N182 on the rate combo,
        ' while 85 with 2015-08 passes. Rates of 79 or below and 90 or above never reach this date
        ' check.
        If intsyuKyufuritsu <= 89 AndAlso intsyuKyufuritsu >= 80 Then
            ' Compares only the date part of the start field's value against 2015-08-01.
            If ied_SNengetsu.Value.Value.Date.CompareTo(DateUtil.ToDate("20150801")) < 0 Then
                Throw New InvalidDataException("N182", icmb_Kyufuritsu)
            End If
        End If

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 保険情報オブジェクトを組み立てます。
    ''' </summary>
    ''' <returns>保険情報オブジェクト</returns>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Function AssembleUserInsurance() As UserInsurance
        ' Always a fresh object, even in update mode. The months are converted from era text, the
        ' rate goes through CShort, and the base daily amount is always set to 0.
        Dim userInsurance As New UserInsurance()

        userInsurance.SetStartMonth(DateUtil.ToDominicalMonth(ied_SNengetsu.Text))
        userInsurance.SetEndMonth(DateUtil.ToDominicalMonth(ied_ENengetsu.Text))
        userInsurance.SetBenefitRate(CShort(icmb_Kyufuritsu.Text))
        userInsurance.SetBaseDailyAmount(0)

        Return userInsurance

    End Function

    ''' =========================================================================
    ''' <summary>
    ''' 選択されている保険情報オブジェクトを返します。
    ''' </summary>
    ''' <returns>保険情報オブジェクト</returns>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Function GetSelectedUserInsurance() As UserInsurance

        ' Reads the object stored in column 3 of the active row. The result depends on which row
        ' ActiveRowIndex points to at the moment of the call.
        Dim rowIndex As Integer = spr_HokenList_Sheet1.ActiveRowIndex
        With spr_HokenList_Sheet1.Models.Data
            Return DirectCast(.GetValue(rowIndex, 3), UserInsurance)
        End With

    End Function

    ''' =========================================================================
    ''' <summary>
    ''' 行を選択します。
    ''' </summary>
    ''' <param name="rowIndex">選択する行番号</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub SelectUserInsuranceRow(ByVal rowIndex As Integer)
        ' Makes rowIndex the active row and selects one row by two columns, starting at column 0.
        spr_HokenList_Sheet1.ClearSelection()
        spr_HokenList_Sheet1.ActiveRowIndex = rowIndex
        spr_HokenList_Sheet1.AddSelection(rowIndex, 0, 1, 2)
        ' Delete is enabled only when row 0 is selected; any later row disables it.
        If rowIndex <= 0 Then
            btn_Delete.Enabled = True
        Else
            btn_Delete.Enabled = False
        End If

    End Sub


    ''' =========================================================================
    ''' <summary>
    ''' データをクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    ''' =========================================================================
    Friend Sub ClearData()

        ' Resets colors and field texts only. Neither editting nor the grid is changed, so callers
        ' that need new-entry mode must use SetDefaultMode.
        SetAllControlBackColor(Color.White)
        ied_SNengetsu.Text = InitialSNengetsu
        ied_ENengetsu.Text = InitialENengetsu
        icmb_Kyufuritsu.Text = InitialKyufuritsu.ToString

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' すべてのコントロールの背景色を設定します。
    ''' </summary>
    ''' <param name="color">背景色</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Friend Sub SetAllControlBackColor(ByVal color As Color)

        ied_SNengetsu.BackColor = color
        ied_ENengetsu.BackColor = color
        icmb_Kyufuritsu.BackColor = color
        inm_Nichigaku.BackColor = color

    End Sub

#End Region

#Region "パブリック関数"

    ''' =========================================================================
    ''' <summary>
    ''' 入力されている場合にTrueを返します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    ''' =========================================================================
    Friend Function IsEditting() As Boolean

        ' In update mode the result is always True. In new-entry mode it is True as soon as any of
        ' the three fields differs from its initial text; for example, changing the rate to "80"
        ' gives True.
        If editting = False Then
            If ied_SNengetsu.Text.Equals(InitialSNengetsu) _
            AndAlso ied_ENengetsu.Text.Equals(InitialENengetsu) Then
                If icmb_Kyufuritsu.Text.Equals(InitialKyufuritsu.ToString) Then
                    Return False
                End If
            End If
            Return True
        End If

        Return True

    End Function

#End Region

    ''' =========================================================================
    ''' <summary>
    ''' 保険情報の指定された行を選択します
    ''' </summary>
    ''' <param name="userInsurance">選択したい保険情報オブジェクト</param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub SelectUserInsuranceRow(ByVal userInsurance As UserInsurance)

        ' Converts each row's start text back to the stored month format and selects the first row
        ' whose value equals the object's start month. If no row matches, the selection stays
        ' where SetUserInsurances left it, which is row 0. Non-overlapping periods keep start
        ' months unique, so the match is the row just added.
        With spr_HokenList_Sheet1.Models.Data
            For i As Integer = 0 To .RowCount - 1
                Dim startMonth As String = DateUtil.ToDominicalMonth(.GetValue(i, 0).ToString())
                If startMonth.Equals(userInsurance.GetStartMonth()) Then
                    SelectUserInsuranceRow(i)
                    Return
                End If
            Next
        End With

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 選択している行が切り替わったときに発生するイベントです。
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Public Sub spr_HokenList_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_HokenList.SelectionChanged

        '新規入力モードにする
        SetDefaultMode()

        ' SetDefaultMode has already run, so any selection change clears the fields and leaves
        ' update mode. After that, Delete is enabled only when the new selection is row 0.
        If spr_HokenList_Sheet1.RowCount <= 0 Then
            Exit Sub
        End If

        Dim rowIndex As Integer = e.Range.Row
        If rowIndex <= 0 Then
            btn_Delete.Enabled = True
        Else
            btn_Delete.Enabled = False
        End If
    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 行の選択時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub spr_HokenList_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_HokenList.CellClick
        ' A click on a column header moves focus to the Down button and does nothing else.
        If e.ColumnHeader = True Then
            ActiveControl = btn_Down
            Exit Sub
        End If

        '更新中の場合、メッセージを出し、Cancelをセット
        If editting = True Then
            ' On Yes, update mode is dropped and the grid is rebuilt, which selects row 0. The
            ' clicked row is then selected again across three columns. On any other answer, Cancel
            ' stops the click from being processed further.
            If MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                '新規入力モードにする
                SetDefaultMode()
                SetUserInsurances(currentUser.GetUserInsurances())
                '選択行が切り替わったら行削除を有効にする
                Dim rowIndex As Integer = e.Row
                spr_HokenList_Sheet1.ClearSelection()
                spr_HokenList_Sheet1.ActiveRowIndex = rowIndex
                spr_HokenList_Sheet1.AddSelection(rowIndex, 0, 1, 3)
                If rowIndex <= 0 Then
                    btn_Delete.Enabled = True
                Else
                    btn_Delete.Enabled = False
                End If
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If

    End Sub

    ''' =========================================================================
    ''' <summary>
    ''' 行ダブルクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    ''' =========================================================================
    Private Sub spr_HokenList_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_HokenList.CellDoubleClick
        ' Header double-clicks behave like header clicks. Otherwise the Up handler runs with its
        ' same confirmation, and Cancel keeps the spread from processing the double-click further.
        If e.ColumnHeader = True Then
            ActiveControl = btn_Down
            Exit Sub
        End If
        '選択行をアップボタンで開く（ロジックは同じ）
        btn_Up_Click(sender, e)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' 給付率のリストアップ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetKyufuritsu()
        ' Loads code and name pairs from the controller. The items are cleared first so repeated
        ' calls do not duplicate entries, and each name becomes an item text with its code added
        ' as a subitem.
        Dim ULC As New UserLedgerDataController()
        Dim list As IList = ULC.GetKyufuritsu()
        icmb_Kyufuritsu.Items.Clear()
        For index As Integer = 0 To list.Count - 1
            Dim name As Business.ControlMaster.TO.CodeName = CType(list(index), Business.ControlMaster.TO.CodeName)
            Dim listIndex As Integer = icmb_Kyufuritsu.Items.Add(name.GetName())
            icmb_Kyufuritsu.Items(listIndex).SubItems.Add(name.GetCode())
        Next
    End Sub

End Class
End Namespace
