Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
''' <summary>
''' 給付管理票・様式第七の利用者一覧画面の共通部分。
''' 提供年月と様式を設定して作成対象の利用者を一覧に表示し、ツールバーの新規作成・開く・削除・印刷を
''' 選択された利用者について派生クラスに行わせる。戻る・メニュー終了時はメニューに通知する。
''' </summary>
Public MustInherit Class AbstractUserListControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

#Region "フィールド"
    ''' <summary>メニューへの通知</summary>
    Private observable As New UIObservable

    ''' <summary>設定された提供年月（YYYYMM）</summary>
    Private serviceYmm As String = String.Empty

    ''' <summary>一覧の行（UserRow）</summary>
    Private currentRows As IList = New ArrayList
#End Region

#Region "一覧の行"
    ''' <summary>
    ''' 一覧の１行（作成対象の利用者と、その様式の作成状況）
    ''' </summary>
    Protected Class UserRow
        ''' <summary>氏名</summary>
        Public Name As String
        ''' <summary>被保険者番号</summary>
        Public InsuredNo As String
        ''' <summary>保険者番号</summary>
        Public InsuranceNo As String
        ''' <summary>作成対象者（業務ごとの作成利用者）</summary>
        Public Source As Object
        ''' <summary>未送信の帳票があるか</summary>
        Public Created As Boolean
        ''' <summary>送付ファイル作成済の帳票があるか</summary>
        Public Transmitted As Boolean
        ''' <summary>未送信の帳票（業務ごとのキー）</summary>
        Public CreatedKey As Object
        ''' <summary>送付ファイル作成済の帳票（業務ごとのキー）</summary>
        Public TransmittedKey As Object

        Public Sub New(ByVal name As String, ByVal insuredNo As String, ByVal insuranceNo As String, ByVal source As Object)
            Me.Name = name
            Me.InsuredNo = insuredNo
            Me.InsuranceNo = insuranceNo
            Me.Source = source
        End Sub

        ''' <summary>
        ''' 利用者のキー（被保険者番号＋保険者番号）
        ''' </summary>
        Public Function GetKey() As String
            ' A tab separates the two numbers so that different pairs never join into the same
            ' key; for example "123" with "45" gives "123<Tab>45", unlike "12" with "345".
            Return InsuredNo & vbTab & InsuranceNo
        End Function
    End Class
#End Region

#Region "コンストラクタ"
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Me.New runs InitializeComponent first; the observer is registered so that DoReturn can
    ''' notify the menu.
    ''' </summary>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        observable.AddObserver(observer)
    End Sub
#End Region

#Region "派生クラスが行う処理"
    ''' <summary>
    ''' 提供年月に作成できる様式（String() {様式名, 様式番号}）の一覧を返す
    ''' </summary>
    Protected MustOverride Function GetStyles(ByVal serviceYmm As String) As IList

    ''' <summary>
    ''' 作成対象の利用者（UserRow）の一覧を返す
    ''' </summary>
    Protected MustOverride Function GetUserRows(ByVal serviceYmm As String, ByVal styleNo As String) As IList

    ''' <summary>新規作成</summary>
    Protected MustOverride Sub DoCreation(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)

    ''' <summary>開く</summary>
    Protected MustOverride Sub DoOpen(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)

    ''' <summary>削除（確認済み）</summary>
    Protected MustOverride Sub DoDeletion(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)

    ''' <summary>印刷</summary>
    Protected MustOverride Sub DoPrint(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)

    ''' <summary>
    ''' 画面を閉じるときに不要な請求年を削除する
    ''' </summary>
    Protected Overridable Sub DeleteUnnecessaryClaimYears()
    End Sub

    ''' <summary>
    ''' 提供年月の下限を確認する
    ''' </summary>
    Protected Overridable Sub CheckServiceMonth(ByVal dateBox As GrapeCity.Win.Editors.GcDateTime)
        ' Default lower-bound check for the service month; derived screens may override it with
        ' their own limit.
        UIDataValidator.ChackDayOfMinYearsFormer(dateBox)
    End Sub
#End Region

#Region "イベント"
    Private Sub AbstractUserListControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' State 0 leaves only the date box and the Set button enabled until a month is set.
        Me.SetControl(0)                                                    '初期画面設定
        UIDateUtil.SetOfferMonth(Me.idt_Date)
        Me.ActiveControl = Me.idt_Date
    End Sub

    'ボタンが押された時の処理
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' The index is the button's position in tlb_Menu.Buttons. Separators occupy the odd
        ' positions.
        Dim index As Integer = tlb_Menu.Buttons.IndexOf(e.Button)
        ' Position 0 is the Return button; it is handled before the row check so Return works even
        ' when the list is empty.
        If index = 0 Then
            Me.DoReturn()
            Return
        End If

        ' Every other button needs a selected row; with none, the click does nothing.
        Dim row As UserRow = GetSelectedRow()
        If row Is Nothing Then
            Return
        End If
        Dim styleNo As String = GetStyleNo()
        Try
            Select Case index
                ' Positions 2, 4, 6 and 8 are New, Open, Delete and Print, skipping the separators
                ' at odd positions.
                Case 2
                    Me.DoCreation(serviceYmm, styleNo, row)
                Case 4
                    Me.DoOpen(serviceYmm, styleNo, row)
                Case 6
                    ' Deletion runs only after the "C003" confirmation; answering No returns
                    ' without reloading the list.
                    If MessageBoxViewer.ShowDialog("C003") = System.Windows.Forms.DialogResult.No Then
                        Return
                    End If
                    Me.DoDeletion(serviceYmm, styleNo, row)
                Case 8
                    Me.DoPrint(serviceYmm, styleNo, row)
                    ' Print changes no data, so it returns without reloading; New, Open and Delete
                    ' fall through and reload the list at the current active row.
                    Return
            End Select
            ' 作成・変更・削除の後は一覧を取得し直す
            Me.CreateUserList(spr_List_Sheet1.ActiveRowIndex)
        Catch ex As InvalidDataException
            ' A failing action shows its message and skips the reload, so the list keeps its old
            ' state.
            MessageBoxViewer.ShowDialog(ex.GetCode())
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 「設定」ボタンが押されたときの処理
    ''' </summary>
    Private Sub btn_Settei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Settei.Click
        Try
            ' Checks run in order (required, not in the future, lower bound), and each failure
            ' throws InvalidDataException, which is caught below and focuses the offending
            ' control.
            UIDataValidator.CheckRequire(Me.idt_Date)
            UIDataValidator.ChackDayOfFuture(Me.idt_Date)
            CheckServiceMonth(Me.idt_Date)

            ' Spaces are removed from the displayed text before it is converted, and serviceYmm is
            ' stored only after all checks have passed.
            serviceYmm = DateUtil.ToDominicalMonth(idt_Date.Text.Replace(" ", ""))    '提供年月
            Dim styles As IList = GetStyles(serviceYmm)
            ' 提供年月に有効な事業所サービスがない
            If styles.Count = 0 Then
                ' No style for the month raises "N030" with the date box attached, so focus
                ' returns to the date.
                Throw New InvalidDataException("N030", Me.idt_Date)
            End If

            ' Each style entry is {name, number}: the name is shown, and the number is kept as
            ' SubItems(1), which GetStyleNo reads back.
            icmb_Youshiki.Items.Clear()
            For Each style As String() In styles
                Dim i As Integer = icmb_Youshiki.Items.Add(style(0))
                ' SubItems(1) holds the style number.
                icmb_Youshiki.Items(i).SubItems.Add(style(1))
            Next
            ' Index 0 exists here because an empty style list has already thrown.
            icmb_Youshiki.SelectedIndex = 0

            ' State 1 locks the month so that serviceYmm stays consistent with the styles just
            ' loaded.
            SetControl(1)
            Me.icmb_Youshiki.Focus()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 「リセット」ボタンが押されたときの処理
    ''' </summary>
    Private Sub btn_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Reset.Click
        ' State 0 clears the styles, the list and currentRows, so a new month must be set again.
        SetControl(0)
        Me.ActiveControl = Me.idt_Date
    End Sub

    ''' <summary>
    ''' 「表示」ボタンが押されたときの処理
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            ' A style must be chosen; the list is then shown with row 0 selected.
            UIDataValidator.CheckRequire(Me.icmb_Youshiki)
            SetControl(2)
            CreateUserList(0)
            Me.ActiveControl = Me.spr_List
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub spr_List_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_List.SelectionChanged
        ' The row count guard keeps SelectRow from reading cells of an empty sheet.
        If Me.spr_List_Sheet1.RowCount > 0 Then
            SelectRow(e.Range.Row)
        End If
    End Sub

    ''' <summary>
    ''' 一覧内のダブルクリック（作成済なら開く、未作成なら新規作成）
    ''' </summary>
    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
        ' Double-clicks on the column header are ignored.
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' Open wins whenever it is enabled (a form exists, sent or not); New is used only for
        ' users without any form.
        If tlb_btn_Open.Enabled Then
            tlb_Menu_ButtonClick(tlb_Menu, New ToolBarButtonClickEventArgs(tlb_btn_Open))
        ElseIf tlb_btn_New.Enabled Then
            tlb_Menu_ButtonClick(tlb_Menu, New ToolBarButtonClickEventArgs(tlb_btn_New))
        End If
        e.Cancel = True
    End Sub

    'メニュー終了時の処理
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' A close through Application.Exit skips the claim-year cleanup, as in ScreenControl.
        If e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall Then
            ' Closing from the menu runs the claim-year cleanup; an error is shown but does not
            ' stop the close.
            Try
                DeleteUnnecessaryClaimYears()
            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End If
    End Sub
#End Region

#Region "処理"
    ''' <summary>
    ''' 「戻る」ボタンが押されたときの処理
    ''' </summary>
    Private Sub DoReturn()
        ' Cleanup errors are shown, but the menu is still notified and the control disposed, so
        ' Return always leaves the screen.
        Try
            DeleteUnnecessaryClaimYears()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' The menu is unlocked before Dispose; nothing may touch this control afterwards.
        observable.NotifyMenu()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' 作成対象の利用者を取得して一覧に表示し、指定の行を選択する
    ''' </summary>
    Private Sub CreateUserList(ByVal selectedRow As Integer)
        ' The rows are read again from the derived class for the current month and style, so the
        ' list reflects changes just made.
        currentRows = GetUserRows(serviceYmm, GetStyleNo())

        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_List_Sheet1.Models.Data
        ' Setting the count to 0 first drops the previous rows before the new count is applied.
        model.RowCount = 0
        model.RowCount = currentRows.Count
        ' Format "##0" prints the count without leading zeros, for example 5 becomes "5 名".
        lbl_Count.Text = currentRows.Count.ToString("##0") & " 名"

        For i As Integer = 0 To currentRows.Count - 1
            Dim row As UserRow = CType(currentRows(i), UserRow)
            model.SetValue(i, 0, row.Name)
            model.SetValue(i, 1, row.InsuredNo)
            model.SetValue(i, 2, IIf(row.Created, "○", ""))
            model.SetValue(i, 3, IIf(row.Transmitted, "○", ""))
            ' Column 4 holds the UserRow object itself; SelectRow and GetSelectedRow read the row
            ' back from there.
            model.SetValue(i, 4, row)
        Next

        ' With no users every toolbar action is disabled and nothing is selected.
        If currentRows.Count = 0 Then
            tlb_btn_New.Enabled = False
            tlb_btn_Open.Enabled = False
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = False
            Return
        End If
        ' An index outside the new list, such as -1 or an old position 5 when only 3 rows remain,
        ' falls back to row 0.
        If selectedRow < 0 OrElse selectedRow >= currentRows.Count Then
            selectedRow = 0
        End If
        spr_List_Sheet1.ActiveRowIndex = selectedRow
        ' The active row, the visible selection and the button state are all set to the same row,
        ' so the toolbar matches what is shown.
        spr_List_Sheet1.AddSelection(selectedRow, 0, 1, 1)
        SelectRow(selectedRow)
    End Sub

    ''' <summary>
    ''' 選択されている利用者の作成状況によりボタンを制御する
    ''' </summary>
    Private Sub SelectRow(ByVal rowIndex As Integer)
        ' A cell without a UserRow leaves the buttons as they are.
        Dim row As UserRow = CType(spr_List_Sheet1.Cells(rowIndex, 4).Value, UserRow)
        If row Is Nothing Then
            Return
        End If
        ' 未送信の帳票がある：新規作成不可／開く・削除・印刷可
        ' 送付ファイル作成済のみ：新規作成・開く・印刷可／削除不可
        ' 未作成：新規作成のみ可
        tlb_btn_New.Enabled = Not row.Created
        tlb_btn_Open.Enabled = row.Created OrElse row.Transmitted
        tlb_btn_Delete.Enabled = row.Created
        tlb_btn_Print.Enabled = row.Created OrElse row.Transmitted
    End Sub

    ''' <summary>
    ''' 選択されている行を返す（ない場合Nothing）
    ''' </summary>
    Private Function GetSelectedRow() As UserRow
        ' The active index can be -1 or lie past the end after the list changes, and both cases
        ' count as no selection.
        Dim rowIndex As Integer = spr_List_Sheet1.ActiveRowIndex
        If rowIndex < 0 OrElse rowIndex >= spr_List_Sheet1.RowCount Then
            Return Nothing
        End If
        Return CType(spr_List_Sheet1.Cells(rowIndex, 4).Value, UserRow)
    End Function

    ''' <summary>
    ''' 選択されている様式番号を返す
    ''' </summary>
    Private Function GetStyleNo() As String
        ' With no style selected, an empty string is passed on to the derived class.
        If icmb_Youshiki.SelectedItem Is Nothing Then
            Return String.Empty
        End If
        Return CStr(icmb_Youshiki.SelectedItem.SubItems(1).Value)
    End Function

    ''' <summary>
    ''' 画面の状態を設定する
    ''' </summary>
    ''' <param name="value">0:初期状態　1:設定後　2:一覧表示後</param>
    Private Sub SetControl(ByVal value As Integer)
        ' State 0 resets everything, including currentRows; states 1 and 2 only change which
        ' inputs are enabled and leave the toolbar buttons to CreateUserList and SelectRow.
        Select Case value
            Case 0
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.idt_Date.Enabled = True
                Me.btn_Settei.Enabled = True
                Me.btn_Reset.Enabled = False
                Me.icmb_Youshiki.Items.Clear()
                Me.icmb_Youshiki.Enabled = False
                Me.btn_Kakutei.Enabled = False
                Me.spr_List_Sheet1.Models.Data.RowCount = 0
                Me.spr_List.Enabled = False
                Me.lbl_Count.Text = "0 名"
                ' A new empty list replaces the previous rows so that stale users cannot be acted
                ' on.
                currentRows = New ArrayList
            Case 1
                Me.idt_Date.Enabled = False
                Me.btn_Settei.Enabled = False
                Me.btn_Reset.Enabled = True
                Me.icmb_Youshiki.Enabled = True
                Me.btn_Kakutei.Enabled = True
            Case 2
                Me.icmb_Youshiki.Enabled = False
                Me.btn_Kakutei.Enabled = False
                Me.spr_List.Enabled = True
        End Select
    End Sub
#End Region

End Class
End Namespace
