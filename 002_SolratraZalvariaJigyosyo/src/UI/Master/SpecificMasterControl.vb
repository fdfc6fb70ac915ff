Imports FarPoint.Win.Spread.Model

Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace UI.Master
''' <summary>
''' 特定診療マスタ登録画面
''' </summary>
''' <remarks>
''' 介護特定診療マスタ(T1MST02)をサービス種類ごとに一覧表示し、登録・変更・削除する。
''' マスタメニューからは特定診療マスタを取り込むまでのみ開かれる。
''' </remarks>
Public Class SpecificMasterControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

#Region " Field "
    ''' <summary>一覧の列(5列目は非表示で特定診療TOを保持する)</summary>
    Private Const COL_MEDICALCARE As Integer = 5

    ''' <summary>
    ''' Holds the observer given to the constructor; DoReturn calls NotifyMenu on it before the
    ''' control disposes itself.
    ''' </summary>
    Private observable As UIObservable = New UIObservable
    ''' <summary>
    ''' Every read and write of service kinds and specific medical care records on this screen goes
    ''' through this controller.
    ''' </summary>
    Private controller As Controller.Master.MedicalCareMasterController _
        = New Controller.Master.MedicalCareMasterController
    ''' <summary>編集中フラグ</summary>
    Private editting As Boolean = False
    ''' <summary>新規フラグ</summary>
    Private isNew As Boolean = False
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Calls the parameterless constructor first so the designer controls exist, then registers the
    ''' observer. The parameterless constructor registers none.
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
    ''' The order matters. SetServiceKinds selects index 0, which raises SelectedIndexChanged and
    ''' loads the list. SetDefaultMode then runs last, so the button states match the loaded rows.
    ''' Only BusinessException is caught and shown; other exceptions propagate.
    ''' </summary>
    Private Sub SpecificMasterControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetGuide()
            SetServiceKinds()
            SetDefaultMode()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub SetGuide()
        ' The HTML directory is joined by plain concatenation, so it must already end with a path
        ' separator.
        WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Master/SpecificMaster.html")
        ' Stops files dropped on the guide pane from navigating the browser away from the guide.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' サービス種類を設定する
    ''' </summary>
    Private Sub SetServiceKinds()
        ' Clearing the items can change the selection, so the change handler guards against
        ' SelectedItem being Nothing.
        icmb_ServiceKind.Items.Clear()
        Dim kinds As IList = controller.GetServiceKinds()
        For Each kind As ServiceKind In kinds
            ' The visible text joins code and name with a full-width colon; for example, kind code
            ' "51" is shown as "51：" followed by its name.
            Dim itemIndex As Integer = icmb_ServiceKind.Items.Add(kind.GetServiceKindCode() & "：" & kind.GetServiceKindName())
            ' Sub-item 1 keeps the bare code, and GetSelectedServiceKindCode reads it back, so the
            ' display text is never parsed.
            icmb_ServiceKind.Items(itemIndex).SubItems.Add(kind.GetServiceKindCode())
        Next
        ' SelectedIndexChanged fills the list.
        If icmb_ServiceKind.Items.Count > 0 Then
            icmb_ServiceKind.SelectedIndex = 0
        End If
    End Sub

    Private Function GetSelectedServiceKindCode() As String
        ' Requires a selected item; with no selection, SelectedItem is Nothing and this line
        ' throws. Callers reach it only after a kind has been selected.
        Return CStr(icmb_ServiceKind.SelectedItem.SubItems(1).Value)
    End Function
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
                CreateNewMedicalCare()
            Case 3
                ' Only Delete is wrapped, because it is the only toolbar action that calls the
                ' controller.
                Try
                    RemoveMedicalCare()
                Catch ex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' 選択中の特定診療を編集状態にする
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' Confirms discarding the current input with "C002"; any answer other than No goes on and
        ' overwrites the fields.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ' Nothing is returned when the list is empty or no row is active, and then the input stays
        ' untouched.
        Dim medicalCare As MedicalCare = GetSelectedMedicalCare()
        If medicalCare Is Nothing Then
            Exit Sub
        End If
        ' Fills the fields before switching modes, so the key fields already hold the selected
        ' record when SetUpdateMode locks them.
        SetMedicalCareData(medicalCare)
        SetUpdateMode()
    End Sub

    ''' <summary>
    ''' 入力中の特定診療を登録する
    ''' </summary>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        Try
            ' Validation throws before anything is assembled or saved, so a failed check leaves
            ' the database and the list unchanged.
            CheckData()
            Dim medicalCare As MedicalCare = AssembleMedicalCare()
            ' isNew was set by SetInsertMode or SetUpdateMode and decides between insert and
            ' update.
            If isNew Then
                controller.RegistMedicalCare(medicalCare)
            Else
                controller.ModifyMedicalCare(medicalCare)
            End If
            ' Clearing and leaving edit mode comes before reloading, so the reload sees editting
            ' False and the saved record is reselected by its key.
            ClearMedicalCareInfo()
            SetDefaultMode()
            SetMedicalCareList(medicalCare)
        Catch ex As InvalidDataException
            ' Shows the validation message with its parameters, then focuses the control the check
            ' named, if any.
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
    Private Sub icmb_ServiceKind_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles icmb_ServiceKind.SelectedIndexChanged
        ' Guards the Nothing selection raised when the combo is cleared or reset.
        If icmb_ServiceKind.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Try
            ' No confirmation is needed here, because the combo is disabled in insert and update
            ' modes, so the kind changes only outside editing.
            ClearMedicalCareInfo()
            SetDefaultMode()
            SetMedicalCareList(Nothing)
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_List.CellDoubleClick
        ' Header double-clicks are ignored.
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' The double-clicked row is selected first, so btn_Right_Click reads that row rather than
        ' the previously active one.
        SelectMedicalCareRow(e.Row)
        btn_Right_Click(sender, e)
        ' Cancel stops the grid's own double-click handling, such as entering cell edit.
        e.Cancel = True
    End Sub

    Private Sub spr_List_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_List.CellClick
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' While editing, a click on another row asks "C002". Yes discards the input. Otherwise the
        ' click is cancelled and the selection stays on the edited row.
        If editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                ClearMedicalCareInfo()
                SetDefaultMode()
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
        SelectMedicalCareRow(e.Row)
        e.Cancel = True
    End Sub
#End Region

#Region " 一覧表示 "
    ''' <summary>
    ''' 選択中のサービス種類の特定診療一覧を設定し、指定された特定診療の行を選択する
    ''' </summary>
    Private Sub SetMedicalCareList(ByVal target As MedicalCare)
        ' The whole list is reloaded from the controller on each call, so the grid always reflects
        ' the stored state after a save or delete.
        Dim medicalCares As IList = controller.GetMedicalCares(GetSelectedServiceKindCode())

        Dim sheetData As ISheetDataModel = spr_List_Sheet1.Models.Data
        ' Setting RowCount to zero first drops every old row before the new count is applied.
        sheetData.RowCount = 0
        sheetData.RowCount = medicalCares.Count
        ' Defaults to row 0, so the first row is selected when the target is Nothing or not found.
        ' If several rows matched, the last one would win.
        Dim selectIndex As Integer = 0
        For i As Integer = 0 To medicalCares.Count - 1
            Dim medicalCare As MedicalCare = DirectCast(medicalCares(i), MedicalCare)
            ' The code column concatenates kind and item code; for example, kind "51" and item
            ' "1234" show as "511234".
            sheetData.SetValue(i, 0, medicalCare.GetServiceKindCode() & medicalCare.GetServiceItemCode())
            sheetData.SetValue(i, 1, medicalCare.GetServiceName())
            sheetData.SetValue(i, 2, StringConverter.ToCommaEditZeroToZero(medicalCare.GetUnitage()))
            sheetData.SetValue(i, 3, DateUtil.ToJapaneseDate(medicalCare.GetStartDate()))
            ' End date "99999999" means no end and is shown blank.
            sheetData.SetValue(i, 4, If(medicalCare.GetEndDate() = "99999999", "", DateUtil.ToJapaneseDate(medicalCare.GetEndDate())))
            ' The hidden column stores the record object itself; GetSelectedMedicalCare and the
            ' duplicate check in CheckData read it back from here.
            sheetData.SetValue(i, COL_MEDICALCARE, medicalCare)
            If Not target Is Nothing AndAlso IsSameKey(medicalCare, target) Then
                selectIndex = i
            End If
        Next

        If sheetData.RowCount > 0 Then
            SelectMedicalCareRow(selectIndex)
        Else
            spr_List_Sheet1.ClearSelection()
        End If
        btn_Right.Enabled = sheetData.RowCount > 0
        tlb_btn_Delete.Enabled = sheetData.RowCount > 0
    End Sub

    ''' <summary>
    ''' AddSelection covers COL_MEDICALCARE columns starting at 0, that is columns 0 to 4, so the
    ''' hidden object column is never highlighted.
    ''' </summary>
    Private Sub SelectMedicalCareRow(ByVal rowIndex As Integer)
        spr_List_Sheet1.ClearSelection()
        spr_List_Sheet1.ActiveRowIndex = rowIndex
        spr_List_Sheet1.AddSelection(rowIndex, 0, 1, COL_MEDICALCARE)
    End Sub

    ''' <summary>
    ''' 選択中の特定診療を返す(一覧が空の場合はNothing)
    ''' </summary>
    Private Function GetSelectedMedicalCare() As MedicalCare
        ' Protects the DirectCast below from reading a row that does not exist.
        If spr_List_Sheet1.RowCount = 0 OrElse spr_List_Sheet1.ActiveRowIndex < 0 Then
            Return Nothing
        End If
        Return DirectCast(spr_List_Sheet1.Models.Data.GetValue(spr_List_Sheet1.ActiveRowIndex, COL_MEDICALCARE), MedicalCare)
    End Function

    ''' <summary>
    ''' 主キー(サービス種類・サービス項目・適用開始年月日)が同じならTrue
    ''' </summary>
    Private Function IsSameKey(ByVal medicalCare As MedicalCare, ByVal target As MedicalCare) As Boolean
        ' Only the three key parts are compared; name, unitage and end date are ignored. The codes
        ' of the first argument must not be Nothing, because Equals is called on them.
        Return medicalCare.GetServiceKindCode().Equals(target.GetServiceKindCode()) _
            AndAlso medicalCare.GetServiceItemCode().Equals(target.GetServiceItemCode()) _
            AndAlso medicalCare.GetStartDate().Equals(target.GetStartDate())
    End Function
#End Region

#Region " モード "
    Private Sub SetDefaultMode()
        grp_Input.Enabled = False
        btn_Left.Enabled = False
        icmb_ServiceKind.Enabled = True
        ' New is available only while a service kind is selected, because a new record takes its
        ' kind code from the combo.
        tlb_btn_New.Enabled = icmb_ServiceKind.SelectedItem IsNot Nothing
        tlb_btn_Delete.Enabled = spr_List_Sheet1.RowCount > 0
        btn_Right.Enabled = spr_List_Sheet1.RowCount > 0
        editting = False
        isNew = False
    End Sub

    ''' <summary>
    ''' Insert mode unlocks the key fields. Delete is disabled, but New stays enabled, so pressing
    ''' it again goes through the "C002" prompt.
    ''' </summary>
    Private Sub SetInsertMode()
        grp_Input.Enabled = True
        ied_ServiceItemCode.Enabled = True
        idt_StartDate.Enabled = True
        btn_Left.Enabled = True
        icmb_ServiceKind.Enabled = False
        tlb_btn_Delete.Enabled = False
        editting = True
        isNew = True
    End Sub

    ''' <summary>
    ''' Update mode locks the service kind combo, so the list cannot be reloaded under the record
    ''' being edited.
    ''' </summary>
    Private Sub SetUpdateMode()
        grp_Input.Enabled = True
        ' The key is fixed while updating.
        ied_ServiceItemCode.Enabled = False
        idt_StartDate.Enabled = False
        btn_Left.Enabled = True
        icmb_ServiceKind.Enabled = False
        tlb_btn_Delete.Enabled = False
        editting = True
        isNew = False
    End Sub
#End Region

#Region " 入力 "
    Private Sub CreateNewMedicalCare()
        ' Starting a new entry while editing needs the same "C002" confirmation as selecting a
        ' row.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ClearMedicalCareInfo()
        SetInsertMode()
        ied_ServiceItemCode.Focus()
    End Sub

    Private Sub ClearMedicalCareInfo()
        ied_ServiceItemCode.Text = String.Empty
        ied_ServiceName.Text = String.Empty
        inm_Unitage.Value = Nothing
        idt_StartDate.Value = Nothing
        idt_EndDate.Value = Nothing
        ' White also removes the pink set by the duplicate check.
        SetAllControlBackColor(Color.White)
    End Sub

    Private Sub SetAllControlBackColor(ByVal targetColor As Color)
        ied_ServiceItemCode.BackColor = targetColor
        ied_ServiceName.BackColor = targetColor
        inm_Unitage.BackColor = targetColor
        idt_StartDate.BackColor = targetColor
        idt_EndDate.BackColor = targetColor
    End Sub

    Private Sub SetMedicalCareData(ByVal medicalCare As MedicalCare)
        ied_ServiceItemCode.Text = medicalCare.GetServiceItemCode()
        ied_ServiceName.Text = medicalCare.GetServiceName()
        inm_Unitage.Value = medicalCare.GetUnitage()
        idt_StartDate.Value = ToDateValue(medicalCare.GetStartDate())
        ' ToDateValue turns the no-end sentinel into an empty date, and AssembleMedicalCare writes
        ' "99999999" back when it is empty, so an open-ended record keeps its sentinel.
        idt_EndDate.Value = ToDateValue(medicalCare.GetEndDate())
    End Sub

    ''' <summary>
    ''' yyyyMMdd(99999999は期限なし)を日付に変換する
    ''' </summary>
    Private Function ToDateValue(ByVal yyyymmdd As String) As Date?
        If String.IsNullOrEmpty(yyyymmdd) OrElse yyyymmdd.Equals("99999999") Then
            Return Nothing
        End If
        Return DateUtil.ToDate(yyyymmdd)
    End Function

    ''' <summary>
    ''' 入力値チェックを行う
    ''' </summary>
    ''' <exception cref="InvalidDataException"></exception>
    Private Sub CheckData()
        ' Colors are reset first so only the failure of this run is highlighted.
        SetAllControlBackColor(Color.White)
        ' Each check throws on the first failure, so this order decides which message appears and
        ' which field gets focus.
        UIDataValidator.CheckRequire(ied_ServiceItemCode)
        UIDataValidator.CheckContainHalfSpace(ied_ServiceItemCode)
        UIDataValidator.CheckDigitNumber(ied_ServiceItemCode, 4)
        UIDataValidator.CheckRequire(ied_ServiceName)
        UIDataValidator.CheckRequire(inm_Unitage)
        UIDataValidator.CheckRequire(idt_StartDate)
        ' The end date is optional; the range against the start date is checked only when one is
        ' entered.
        If idt_EndDate.Value.HasValue Then
            UIDataValidator.CheckRange(idt_StartDate, idt_EndDate)
        End If

        ' 新規作成時のみ-重複チェック
        If isNew Then
            ' Built after the required checks, so idt_StartDate.Value is known to have a value
            ' when the key is assembled.
            Dim entered As MedicalCare = AssembleMedicalCare()
            ' Duplicates are searched only among the rows loaded for the selected service kind,
            ' which are the only rows that can share its kind code.
            For rowIndex As Integer = 0 To spr_List_Sheet1.RowCount - 1
                Dim listed As MedicalCare = DirectCast(spr_List_Sheet1.Models.Data.GetValue(rowIndex, COL_MEDICALCARE), MedicalCare)
                If IsSameKey(listed, entered) Then
                    ied_ServiceItemCode.BackColor = Color.Pink
                    ' The item code field is marked pink and named in the exception, so the save
                    ' handler focuses it.
                    Throw New InvalidDataException("N066", ied_ServiceItemCode)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 入力値より特定診療TOを組み立てる
    ''' </summary>
    Private Function AssembleMedicalCare() As MedicalCare
        Dim medicalCare As MedicalCare
        ' A new record takes its key from the combo and the input fields; an update reuses the
        ' selected row's object.
        If isNew Then
            medicalCare = New MedicalCare
            medicalCare.SetServiceType(ServiceType.MEDICALCARE)
            medicalCare.SetServiceKindCode(GetSelectedServiceKindCode())
            medicalCare.SetServiceItemCode(ied_ServiceItemCode.Text)
            medicalCare.SetStartDate(DateUtil.ToDominicalDate(idt_StartDate.Value.Value))
        Else
            ' The selected entry keeps its key and every value this screen does not show.
            medicalCare = GetSelectedMedicalCare()
        End If
        medicalCare.SetServiceName(ied_ServiceName.Text)
        ' CInt relies on the required check of inm_Unitage having passed.
        medicalCare.SetUnitage(CInt(inm_Unitage.Value))
        ' An empty end date is stored as the "99999999" sentinel, which the list and ToDateValue
        ' both treat as no end.
        If idt_EndDate.Value.HasValue Then
            medicalCare.SetEndDate(DateUtil.ToDominicalDate(idt_EndDate.Value.Value))
        Else
            medicalCare.SetEndDate("99999999")
        End If
        Return medicalCare
    End Function

    ''' <summary>
    ''' 選択中の特定診療を削除する
    ''' </summary>
    ''' <exception cref="BusinessException"></exception>
    Private Sub RemoveMedicalCare()
        Dim medicalCare As MedicalCare = GetSelectedMedicalCare()
        ' Nothing happens when no row is active.
        If medicalCare Is Nothing Then
            Exit Sub
        End If
        ' The record is deleted only after the "C003" confirmation returns Yes.
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            controller.RemoveMedicalCare(medicalCare)
            ClearMedicalCareInfo()
            SetDefaultMode()
            ' Reloads with no target, so the first remaining row, if any, becomes selected.
            SetMedicalCareList(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' 戻る
    ''' </summary>
    Private Sub DoReturn()
        ' Leaving while editing needs the "C002" confirmation; No keeps the screen open.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ' Observers are notified before Dispose, and the control must not be used after that.
        observable.NotifyMenu()
        Me.Dispose()
    End Sub
#End Region

#Region " Implements IMenuClosingHandler "
    ''' <summary>
    ''' Asks "C004" only while editing, and never when the application itself is exiting. No cancels
    ''' the close.
    ''' </summary>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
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
