Imports FarPoint.Win.Spread.Model

Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace UI.Master
''' <summary>
''' 公費マスタ登録画面
''' </summary>
''' <remarks>
''' 公費マスタ(T0KHI01)と公費の対象サービス(T0KHI02)を一覧表示し、登録・変更・削除する。
''' 登録した公費は利用者台帳の公費情報で選択できる。
''' </remarks>
Public Class PublicExpenseMasterControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

#Region " Field "
    ''' <summary>一覧の列(6列目は非表示で公費TOを保持する)</summary>
    Private Const COL_PUBLICEXPENSE As Integer = 6
    ''' <summary>サービス一覧の列(1～6列目はチェックボックス、7列目は非表示でサービス種類コードを保持する)</summary>
    Private Const COL_TARGET As Integer = 1
    ''' <summary>
    ''' COL_TARGET through COL_SPECIFICENTRANCE form one run of check box columns. ClearServices
    ''' loops from COL_TARGET to COL_SPECIFICENTRANCE, so a new flag column only gets reset if it
    ''' lies inside that run.
    ''' </summary>
    Private Const COL_DETAILS As Integer = 2
    Private Const COL_URGENT As Integer = 3
    Private Const COL_SPECIFICMEDICAL As Integer = 4
    Private Const COL_MEAL As Integer = 5
    Private Const COL_SPECIFICENTRANCE As Integer = 6
    ''' <summary>
    ''' The hidden column holds the plain kind code, while column 0 shows code and name joined.
    ''' SetPublicExpenseData finds a service's row by this value and AssemblePublicExpense reads the
    ''' code from it, so neither parses the label.
    ''' </summary>
    Private Const COL_KINDCODE As Integer = 7

    ''' <summary>
    ''' Observers added here are told through NotifyMenu when DoReturn leaves the screen.
    ''' </summary>
    Private observable As UIObservable = New UIObservable
    ''' <summary>
    ''' Every read and write of the public expense master goes through this controller. Its
    ''' BusinessException failures are caught in the event handlers and shown as error dialogs.
    ''' </summary>
    Private controller As Controller.Master.PublicExpenseMasterController _
        = New Controller.Master.PublicExpenseMasterController
    ''' <summary>編集中フラグ</summary>
    Private editting As Boolean = False
    ''' <summary>新規フラグ</summary>
    Private isNew As Boolean = False
#End Region

#Region " Constructor "
    ''' <summary>
    ''' The parameterless constructor runs first so the controls exist before the observer is
    ''' registered for DoReturn.
    ''' </summary>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        observable.AddObserver(observer)
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region " フォームロード "
    ''' <summary>
    ''' Order matters here. Service kinds must be in the service sheet before any expense is shown,
    ''' and the list must be filled before SetDefaultMode, which enables Edit and Delete from the
    ''' selected row. A failure in any step skips the steps after it.
    ''' </summary>
    Private Sub PublicExpenseMasterControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetGuide()
            SetServiceKinds()
            SetPublicExpenseList(Nothing)
            SetDefaultMode()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub SetGuide()
        ' Shows the screen's guide page from the application's HTML directory in the side browser.
        WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Master/PublicExpenseMaster.html")
        ' Turning off drop targeting keeps a file dragged onto the browser from replacing the
        ' guide page.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' 対象サービスの一覧にサービス種類を設定する
    ''' </summary>
    Private Sub SetServiceKinds()
        Dim kinds As IList = controller.GetServiceKinds()
        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        ' Setting RowCount to 0 first drops all earlier rows and values before the sheet is
        ' resized to the number of kinds.
        sheetData.RowCount = 0
        sheetData.RowCount = kinds.Count
        For i As Integer = 0 To kinds.Count - 1
            Dim kind As ServiceKind = DirectCast(kinds(i), ServiceKind)
            ' Column 0 shows the kind code and the kind name joined by a full-width colon. The
            ' plain code goes to the hidden column for matching.
            sheetData.SetValue(i, 0, kind.GetServiceKindCode() & "：" & kind.GetServiceKindName())
            sheetData.SetValue(i, COL_KINDCODE, kind.GetServiceKindCode())
        Next
        ' Rows start with empty cells, so all six flag columns are set to False; IsChecked and
        ' SetPublicExpenseData then see definite values.
        ClearServices()
    End Sub
#End Region

#Region " ボタンイベント "
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, _
         ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
         Handles tlb_Menu.ButtonClick
        ' Indexes follow the AddRange order in the designer: 0 Return, 1 separator, 2 New,
        ' 3 Delete, 4 separator.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                DoReturn()
            Case 2
                CreateNewPublicExpense()
            ' Only Delete can reach the controller from the toolbar, so its BusinessException is
            ' caught here. New and Return only change screen state.
            Case 3
                Try
                    RemovePublicExpense()
                Catch ex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' 選択中の公費を編集状態にする
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' While a form is being edited, leaving it needs the C002 confirmation. On No, the current
        ' input stays as it is.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ' Nothing is returned for an empty list or no active row, and the screen then stays
        ' unchanged.
        Dim selected As PublicExpense = GetSelectedPublicExpense()
        If selected Is Nothing Then
            Exit Sub
        End If
        Try
            ' The list entry carries no services; the entry is read again with them.
            SetPublicExpenseData(controller.GetPublicExpense(selected.GetLawNo(), selected.GetStartMonth()))
            ' Update mode is entered only after the read succeeds, so a failed read leaves the
            ' earlier mode in place.
            SetUpdateMode()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 入力中の公費を登録する
    ''' </summary>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        Try
            ' A validation failure ends up in the InvalidDataException handler below before
            ' anything reaches the controller.
            CheckData()
            Dim publicExpense As PublicExpense = AssemblePublicExpense()
            ' isNew was set by SetInsertMode or SetUpdateMode and decides between insert and
            ' update.
            If isNew Then
                controller.RegistPublicExpense(publicExpense)
            Else
                controller.ModifyPublicExpense(publicExpense)
            End If
            ' After saving, the form is cleared, the list is reloaded and the saved row is found
            ' again through Equals. SetDefaultMode has to come after the reload because it sets
            ' Edit and Delete from that selected row.
            ClearPublicExpenseInfo()
            SetPublicExpenseList(publicExpense)
            SetDefaultMode()
        Catch ex As InvalidDataException
            ' The exception's message code and parameters are shown. Focus then moves to the
            ' control it carries, if there is one.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region " 一覧イベント "
    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_List.CellDoubleClick
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' The clicked row is made active first, because btn_Right_Click edits whatever row is
        ' active.
        SelectPublicExpenseRow(e.Row)
        btn_Right_Click(sender, e)
        ' Cancelling the event stops the spread's own click handling, since the selection has
        ' already been set here.
        e.Cancel = True
    End Sub

    Private Sub spr_List_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_List.CellClick
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' Leaving an edit by clicking another row needs confirmation. On No the click is cancelled
        ' and the edited row stays selected.
        If editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                ClearPublicExpenseInfo()
                editting = False
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
        SelectPublicExpenseRow(e.Row)
        ' SetDefaultMode closes the form and works out Edit and Delete again for the row just
        ' selected.
        SetDefaultMode()
        e.Cancel = True
    End Sub
#End Region

#Region " 一覧表示 "
    ''' <summary>
    ''' 公費一覧を設定し、指定された公費の行を選択する
    ''' </summary>
    Private Sub SetPublicExpenseList(ByVal target As PublicExpense)
        ' The list is always read again from the controller, so after any register or delete the
        ' rows match the stored data.
        Dim publicExpenses As IList = controller.GetPublicExpenses()

        Dim sheetData As ISheetDataModel = spr_List_Sheet1.Models.Data
        sheetData.RowCount = 0
        sheetData.RowCount = publicExpenses.Count
        ' Stays 0 when target is Nothing or not found, so the first row is selected.
        Dim selectIndex As Integer = 0
        For i As Integer = 0 To publicExpenses.Count - 1
            Dim publicExpense As PublicExpense = DirectCast(publicExpenses(i), PublicExpense)
            sheetData.SetValue(i, 0, publicExpense.GetLawNo())
            sheetData.SetValue(i, 1, publicExpense.GetName())
            ' The rate is shown as text with a percent sign, e.g. 90 shows as 90%. The TO in the
            ' hidden column keeps the number.
            sheetData.SetValue(i, 2, publicExpense.GetBenefitsRate() & "%")
            sheetData.SetValue(i, 3, publicExpense.GetPriority())
            sheetData.SetValue(i, 4, DateUtil.ToJapaneseMonth(publicExpense.GetStartMonth()))
            sheetData.SetValue(i, 5, DateUtil.ToJapaneseMonth(publicExpense.GetEndMonth()))
            ' The whole TO is kept in the hidden column. Selection, editing, deleting and the
            ' duplicate check all read it back from here.
            sheetData.SetValue(i, COL_PUBLICEXPENSE, publicExpense)
            ' Equals on the TO decides which row is the saved one. With target Nothing the check
            ' stops before Equals.
            If Not target Is Nothing AndAlso publicExpense.Equals(target) Then
                selectIndex = i
            End If
        Next

        If sheetData.RowCount > 0 Then
            SelectPublicExpenseRow(selectIndex)
        Else
            ' With no rows there is nothing to select. GetSelectedPublicExpense then returns
            ' Nothing, and SetDefaultMode turns off Edit and Delete.
            spr_List_Sheet1.ClearSelection()
        End If
    End Sub

    Private Sub SelectPublicExpenseRow(ByVal rowIndex As Integer)
        spr_List_Sheet1.ClearSelection()
        ' ActiveRowIndex is what GetSelectedPublicExpense reads. The highlight spans 1 row and
        ' COL_PUBLICEXPENSE (6) columns, that is columns 0 to 5, leaving out the hidden TO column.
        spr_List_Sheet1.ActiveRowIndex = rowIndex
        spr_List_Sheet1.AddSelection(rowIndex, 0, 1, COL_PUBLICEXPENSE)
    End Sub

    ''' <summary>
    ''' 選択中の公費を返す(一覧が空の場合はNothing)
    ''' </summary>
    Private Function GetSelectedPublicExpense() As PublicExpense
        ' A negative active index means no row is active.
        If spr_List_Sheet1.RowCount = 0 OrElse spr_List_Sheet1.ActiveRowIndex < 0 Then
            Return Nothing
        End If
        ' The cast depends on SetPublicExpenseList having put a PublicExpense into every row of
        ' this column.
        Return DirectCast(spr_List_Sheet1.Models.Data.GetValue(spr_List_Sheet1.ActiveRowIndex, COL_PUBLICEXPENSE), PublicExpense)
    End Function
#End Region

#Region " モード "
    ''' <summary>
    ''' デフォルトモードにする。削除は削除可能な公費を選択しているときのみ行える。
    ''' </summary>
    Private Sub SetDefaultMode()
        grp_Input.Enabled = False
        btn_Left.Enabled = False
        tlb_btn_New.Enabled = True
        Dim selected As PublicExpense = GetSelectedPublicExpense()
        btn_Right.Enabled = Not selected Is Nothing
        ' Delete is enabled only for a selected expense whose IsDeletable is True.
        ' RemovePublicExpense checks the same rule again.
        tlb_btn_Delete.Enabled = Not selected Is Nothing AndAlso selected.IsDeletable()
        ' Both flags are cleared, so leaving the screen or the row no longer asks for
        ' confirmation.
        editting = False
        isNew = False
    End Sub

    Private Sub SetInsertMode()
        grp_Input.Enabled = True
        ' The key fields can be edited only when creating. SetUpdateMode locks them again.
        ied_LawNo.Enabled = True
        idt_StartMonth.Enabled = True
        btn_Left.Enabled = True
        ' Delete is off while a form is open, so the row being edited cannot be removed under it.
        tlb_btn_Delete.Enabled = False
        editting = True
        isNew = True
    End Sub

    Private Sub SetUpdateMode()
        grp_Input.Enabled = True
        ' The key (law number and start month) is fixed while updating.
        ied_LawNo.Enabled = False
        idt_StartMonth.Enabled = False
        btn_Left.Enabled = True
        tlb_btn_Delete.Enabled = False
        editting = True
        isNew = False
    End Sub
#End Region

#Region " 入力 "
    Private Sub CreateNewPublicExpense()
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ' Clearing before insert mode empties the fields and all service flags, so nothing from an
        ' expense viewed earlier carries into the new one.
        ClearPublicExpenseInfo()
        SetInsertMode()
        ied_LawNo.Focus()
    End Sub

    Private Sub ClearPublicExpenseInfo()
        ied_LawNo.Text = String.Empty
        ied_Name.Text = String.Empty
        ied_FullName.Text = String.Empty
        ' An empty start month fails CheckData's required check. An empty end month means no end
        ' month.
        idt_StartMonth.Value = Nothing
        idt_EndMonth.Value = Nothing
        inm_BenefitsRate.Value = Nothing
        inm_Priority.Value = Nothing
        chk_Burden.Checked = False
        chk_OnlyLifeInsurance.Checked = False
        ClearServices()
        ' Removes the pink marks left by a failed validation.
        SetAllControlBackColor(Color.White)
    End Sub

    Private Sub ClearServices()
        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        For i As Integer = 0 To sheetData.RowCount - 1
            ' Only flag columns 1 to 6 are reset. The label in column 0 and the code in column 7
            ' stay as they are.
            For col As Integer = COL_TARGET To COL_SPECIFICENTRANCE
                sheetData.SetValue(i, col, False)
            Next
        Next
    End Sub

    Private Sub SetAllControlBackColor(ByVal targetColor As Color)
        ied_LawNo.BackColor = targetColor
        ied_Name.BackColor = targetColor
        ied_FullName.BackColor = targetColor
        idt_StartMonth.BackColor = targetColor
        idt_EndMonth.BackColor = targetColor
        inm_BenefitsRate.BackColor = targetColor
        inm_Priority.BackColor = targetColor
    End Sub

    Private Sub SetPublicExpenseData(ByVal publicExpense As PublicExpense)
        ied_LawNo.Text = publicExpense.GetLawNo()
        ied_Name.Text = publicExpense.GetName()
        ied_FullName.Text = publicExpense.GetFullName()
        ' An end month of 999999, or an empty one, becomes an empty date control through
        ' ToMonthValue.
        idt_StartMonth.Value = ToMonthValue(publicExpense.GetStartMonth())
        idt_EndMonth.Value = ToMonthValue(publicExpense.GetEndMonth())
        inm_BenefitsRate.Value = publicExpense.GetBenefitsRate()
        inm_Priority.Value = publicExpense.GetPriority()
        chk_Burden.Checked = publicExpense.IsBurden()
        chk_OnlyLifeInsurance.Checked = publicExpense.IsOnlyLifeInsuranceWithPublicExpense()

        ' Flags from an earlier expense are cleared first, so kinds this expense does not list
        ' stay all False.
        ClearServices()
        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        For Each service As PublicExpenseService In publicExpense.GetPublicExpenseServices()
            For i As Integer = 0 To sheetData.RowCount - 1
                ' String Equals against the cell object is True only when the cell holds a string
                ' with the same text. A service whose kind has no row in the sheet sets nothing.
                If service.GetServiceKindCode().Equals(sheetData.GetValue(i, COL_KINDCODE)) Then
                    sheetData.SetValue(i, COL_TARGET, True)
                    sheetData.SetValue(i, COL_DETAILS, service.IsDetails())
                    sheetData.SetValue(i, COL_URGENT, service.IsUrgent())
                    sheetData.SetValue(i, COL_SPECIFICMEDICAL, service.IsSpecificMedical())
                    sheetData.SetValue(i, COL_MEAL, service.IsMeal())
                    sheetData.SetValue(i, COL_SPECIFICENTRANCE, service.IsSpecificEntrance())
                    ' The search stops at the first row with a matching code.
                    Exit For
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' yyyyMM(999999は期限なし)を年月の日付に変換する
    ''' </summary>
    Private Function ToMonthValue(ByVal yyyymm As String) As Date?
        ' Otherwise 01 is added to the yyyyMM text, so the value becomes the first day of that
        ' month. An empty string or 999999 gives Nothing, which leaves the control empty.
        If String.IsNullOrEmpty(yyyymm) OrElse yyyymm.Equals("999999") Then
            Return Nothing
        End If
        Return DateUtil.ToDate(yyyymm & "01")
    End Function

    Private Function IsChecked(ByVal row As Integer, ByVal col As Integer) As Boolean
        Dim value As Object = spr_Service_Sheet1.Models.Data.GetValue(row, col)
        ' A cell that was never written or holds DBNull counts as unchecked, so CBool is never
        ' given those values.
        Return Not value Is Nothing AndAlso Not value Is DBNull.Value AndAlso CBool(value)
    End Function

    ''' <summary>
    ''' 入力値チェックを行う
    ''' </summary>
    ''' <exception cref="InvalidDataException"></exception>
    Private Sub CheckData()
        ' Pink marks from an earlier attempt are cleared before checking again.
        SetAllControlBackColor(Color.White)
        ' The law number is checked as required, as free of half-width spaces, and with
        ' CheckDigitNumber with 2.
        UIDataValidator.CheckRequire(ied_LawNo)
        UIDataValidator.CheckContainHalfSpace(ied_LawNo)
        UIDataValidator.CheckDigitNumber(ied_LawNo, 2)
        UIDataValidator.CheckRequire(ied_Name)
        UIDataValidator.CheckRequire(idt_StartMonth)
        ' The end month is optional. Its order against the start month is checked only when one is
        ' entered.
        If idt_EndMonth.Value.HasValue Then
            UIDataValidator.CheckRange(idt_StartMonth, idt_EndMonth)
        End If
        ' The benefit rate must lie in the range 1 to 100.
        UIDataValidator.CheckRange(inm_BenefitsRate, 1, 100, "N068")
        UIDataValidator.CheckRequire(inm_Priority)

        ' 新規作成時のみ-重複チェック(法別番号・適用開始年月)
        If isNew Then
            ' The entered month is turned into the yyyyMM text stored in the TOs so it can be
            ' compared with listed rows as text. A listed row with the same law number and start
            ' month rejects the entry and marks the start month pink.
            Dim startMonth As String = DateUtil.ToDominicalMonth(idt_StartMonth.Value.Value)
            For rowIndex As Integer = 0 To spr_List_Sheet1.RowCount - 1
                Dim listed As PublicExpense = DirectCast(spr_List_Sheet1.Models.Data.GetValue(rowIndex, COL_PUBLICEXPENSE), PublicExpense)
                If listed.GetLawNo().Equals(ied_LawNo.Text) AndAlso listed.GetStartMonth().Equals(startMonth) Then
                    idt_StartMonth.BackColor = Color.Pink
                    Throw New InvalidDataException("W014", idt_StartMonth)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 入力値より公費TOを組み立てる
    ''' </summary>
    Private Function AssemblePublicExpense() As PublicExpense
        Dim publicExpense As New PublicExpense
        publicExpense.SetLawNo(ied_LawNo.Text)
        ' CheckData has already required the start month, so Value has a value here.
        publicExpense.SetStartMonth(DateUtil.ToDominicalMonth(idt_StartMonth.Value.Value))
        If idt_EndMonth.Value.HasValue Then
            publicExpense.SetEndMonth(DateUtil.ToDominicalMonth(idt_EndMonth.Value.Value))
        Else
            ' No end month is stored as 999999, the same text ToMonthValue turns back into an
            ' empty control.
            publicExpense.SetEndMonth("999999")
        End If
        publicExpense.SetName(ied_Name.Text)
        publicExpense.SetFullName(ied_FullName.Text)
        ' CheckData checks both numbers before this runs. The rate is required to be 1 to 100.
        publicExpense.SetBenefitsRate(CShort(inm_BenefitsRate.Value))
        publicExpense.SetPriority(CShort(inm_Priority.Value))
        publicExpense.SetBurden(chk_Burden.Checked)
        publicExpense.SetOnlyLifeInsuranceWithPublicExpense(chk_OnlyLifeInsurance.Checked)
        If isNew Then
            ' An entry registered here may be deleted here again.
            publicExpense.SetDeletable(True)
        Else
            ' On update, the deletable flag is copied from the selected list row, since the form
            ' has no field for it.
            publicExpense.SetDeletable(GetSelectedPublicExpense().IsDeletable())
        End If

        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        For i As Integer = 0 To sheetData.RowCount - 1
            ' Only rows with the target box checked become services. Detail flags in unchecked
            ' rows are ignored.
            If IsChecked(i, COL_TARGET) Then
                Dim service As New PublicExpenseService
                ' Each service takes the expense's law number and start month along with its own
                ' kind code.
                service.SetLawNo(publicExpense.GetLawNo())
                service.SetServiceKindCode(CStr(sheetData.GetValue(i, COL_KINDCODE)))
                service.SetStartMonth(publicExpense.GetStartMonth())
                service.SetDetails(IsChecked(i, COL_DETAILS))
                service.SetUrgent(IsChecked(i, COL_URGENT))
                service.SetSpecificMedical(IsChecked(i, COL_SPECIFICMEDICAL))
                service.SetMeal(IsChecked(i, COL_MEAL))
                service.SetSpecificEntrance(IsChecked(i, COL_SPECIFICENTRANCE))
                publicExpense.AddPublicExpenseService(service)
            End If
        Next
        Return publicExpense
    End Function

    ''' <summary>
    ''' 選択中の公費を削除する
    ''' </summary>
    ''' <exception cref="BusinessException"></exception>
    Private Sub RemovePublicExpense()
        Dim publicExpense As PublicExpense = GetSelectedPublicExpense()
        ' Same rule as the Delete button's enabled state, so a missing or non-deletable row does
        ' nothing.
        If publicExpense Is Nothing OrElse Not publicExpense.IsDeletable() Then
            Exit Sub
        End If
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            ' The list is reloaded with no target, so after deleting the first row is selected, or
            ' none if the list is empty.
            controller.RemovePublicExpense(publicExpense)
            ClearPublicExpenseInfo()
            SetPublicExpenseList(Nothing)
            SetDefaultMode()
        End If
    End Sub

    ''' <summary>
    ''' 戻る
    ''' </summary>
    Private Sub DoReturn()
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ' Observers are told first, and then the control disposes of itself.
        observable.NotifyMenu()
        Me.Dispose()
    End Sub
#End Region

#Region " Implements IMenuClosingHandler "
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' Only an edit in progress can hold up closing. A close caused by Application.Exit neither
        ' asks nor cancels.
        If editting Then
            If e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
                MessageBoxViewer.ShowDialog("C004") = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub
#End Region

End Class
End Namespace
