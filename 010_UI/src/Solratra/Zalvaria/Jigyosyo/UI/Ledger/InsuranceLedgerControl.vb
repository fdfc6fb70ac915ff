Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger


Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
''' <summary>
''' 保険者台帳
''' </summary>
''' <remarks>
''' One row of the list is one period of an insurer (保険者番号＋開始年月, T2HKN01). The services
''' whose base service expense rate can be set (基準該当サービス費比率) are listed with their rate;
''' the insurer's other services keep the rates the Insurance TO holds.
''' </remarks>
Public Class InsuranceLedgerControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    ''' <summary>
    ''' Builds only the designer controls and registers no observer, so DoReturn's NotifyMenu call
    ''' has no observer added by this class unless the other constructor is used.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Chains to the parameterless constructor so the designer controls exist first, then registers
    ''' the observer that DoReturn notifies before the control disposes itself.
    ''' </summary>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        ' The observable field already exists here, because VB runs field initializers inside the
        ' constructor that calls MyBase.New, which is reached through Me.New.
        observable.AddObserver(observer)
    End Sub

#Region " フィールド "

    ''' <summary>オブジェクト監視</summary>
    Private observable As UIObservable = New UIObservable()

    ''' <summary>編集中フラグ</summary>
    Private editting As Boolean = False

    ''' <summary>新規フラグ</summary>
    Private isNew As Boolean = False

    ''' <summary>保険者TO</summary>
    Private currentInsurance As Insurance

    ''' <summary>保険者一覧（一覧の行と同じ順）</summary>
    Private currentInsurances As IList = New ArrayList()

#End Region

#Region " フォームロード "

    ''' <summary>
    ''' 画面ロード時の初期処理を行う
    ''' </summary>
    Private Sub InsuranceLedgerControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The steps run in order and stop at the first BusinessException, so a failed list load
        ' skips filling the insurer types and leaves the guide tab selected.
        Try
            SetGuide()
            SetInsuranceList()
            SetInsuranceTypes()
            ' Index 1 is the insurer list; the guide page is tab 0.
            tab_List.SelectedIndex = 1
        Catch ex As BusinessException
            ' Loading errors are only shown; the control stays open with whatever was set before
            ' the failure.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

#Region " ボタンイベント "

    ''' <summary>
    ''' ツールバーボタン押下時の処理を行う
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' As in the other ledgers: 0 return, 1 separator, 2 new, 3 delete.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            ' Any index other than 0, 2 or 3, such as the separator, matches no case and does
            ' nothing.
            Case 0
                DoReturn()
            ' CreateNewInsurance makes no controller call, so unlike delete it is not wrapped in a
            ' BusinessException handler.
            Case 2
                CreateNewInsurance()
            Case 3
                ' RemoveInsurance asks for confirmation itself; errors from the controller delete
                ' or from the list reload are shown here.
                Try
                    RemoveInsurance()
                Catch ex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' 選択中の保険者を編集状態にする
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' While an edit is open, answering No keeps the current input; otherwise the selected
        ' row's stored data overwrites every field and the service sheet, so no clear is needed
        ' first.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If

        Try
            ' The load runs before the mode switch, so a failed load leaves the control in its
            ' previous mode.
            SetInsuranceData()
            SetUpdateMode()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 入力中の保険者を登録する
    ''' </summary>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        ' The steps stop at the first exception: a validation failure leaves the input and edit
        ' mode untouched, and a save error leaves the input on screen with editting still set,
        ' ready for a retry.
        Try
            CheckData()
            RegistInsurance()
            ' The fields are cleared only after RegistInsurance has reloaded the list with the
            ' saved row selected; SetDefaultMode then locks the input group.
            ClearInsuranceInfo()
            SetDefaultMode()
        Catch ex As InvalidDataException
            ' The exception carries the message code, its parameters and the control to focus;
            ' CheckData marks the insurer number pink before throwing for it.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            ' Some validation failures may name no control, so focus moves only when one is given.
            If Not ex.GetControl() Is Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

#End Region

#Region " 一覧イベント "

    ''' <summary>
    ''' 保険者一覧のダブルクリック時の処理を行う
    ''' </summary>
    Private Sub spr_Hokensya_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Hokensya.CellDoubleClick
        ' Header double-clicks neither open an edit nor are cancelled.
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' Reuses the edit button's handler, so the same discard prompt and load apply; Cancel is
        ' set afterwards, whatever the prompt's answer, to stop the sheet's own default
        ' double-click handling.
        btn_Right_Click(sender, e)
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' 保険者一覧のクリック時の処理を行う
    ''' </summary>
    Private Sub spr_Hokensya_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Hokensya.CellClick
        ' Header clicks change nothing here.
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' 編集中の場合、編集破棄の確認メッセージを表示
        If editting Then
            ' Yes discards the input and selects the clicked row; No cancels the click so the
            ' selection stays on the row being edited. When nothing is being edited the click
            ' passes through and the sheet moves the active row itself.
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                ClearInsuranceInfo()
                SetDefaultMode()
                SelectHokensyaRow(e.Row)
            Else
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region " 保険者情報からコントロールへの設定 "

    ''' <summary>
    ''' 入力のヒントを表示する
    ''' </summary>
    Private Sub SetGuide()
        ' The guide page path is the application's HTML directory plus a fixed relative name;
        ' turning off the drop target keeps dropped files from making the browser navigate away.
        WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() & "Ledger/InsuranceLedger.html")
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' 保険者区分を設定する
    ''' </summary>
    Private Sub SetInsuranceTypes()
        ' Fills the insurer type combo; each item keeps its CodeName at sub-item index 1, which
        ' SetInsuranceData and AssembleInsurance read by that index.
        Dim controller As InsuranceLedgerController = New InsuranceLedgerController()
        Dim insuranceTypes As IList = controller.GetInsuranceTypes()
        ' Clearing items and the selection first keeps a repeated call from adding duplicate
        ' entries.
        icmb_HokensyaKubun.Items.Clear()
        icmb_HokensyaKubun.SelectedIndex = -1
        Dim insuranceType As CodeName
        Dim itemIndex As Integer
        For i As Integer = 0 To insuranceTypes.Count - 1
            insuranceType = DirectCast(insuranceTypes(i), CodeName)
            ' The name is shown; the CodeName is kept as the second sub-item.
            itemIndex = icmb_HokensyaKubun.Items.Add(insuranceType.GetName())
            icmb_HokensyaKubun.Items(itemIndex).SubItems.Add(insuranceType)
        Next
    End Sub

    ''' <summary>
    ''' 保険者一覧を設定する
    ''' </summary>
    Private Sub SetInsuranceList()
        ' currentInsurances is replaced here and stays in the order of the sheet rows, because
        ' GetSelectedInsurance, UpdateInsuranceList and CheckData use a row index directly as a
        ' list index.
        Dim controller As InsuranceLedgerController = New InsuranceLedgerController()
        currentInsurances = controller.GetInsurances()
        Dim sheetData As ISheetDataModel = spr_Hokensya_Sheet1.Models.Data
        ' Setting the row count to zero first drops all old rows and values before sizing to the
        ' new count.
        sheetData.RowCount = 0
        sheetData.RowCount = currentInsurances.Count
        Dim listInsurance As Insurance
        For i As Integer = 0 To currentInsurances.Count - 1
            listInsurance = DirectCast(currentInsurances(i), Insurance)
            sheetData.SetValue(i, 0, listInsurance.GetInsuranceNo())
            sheetData.SetValue(i, 1, listInsurance.GetInsuranceName())
            ' The sheet shows the start month in the Japanese era form, while the list keeps the
            ' stored month value that later lookups compare.
            sheetData.SetValue(i, 2, DateUtil.ToJapaneseMonth(listInsurance.GetStartMonth()))
        Next
        ' With no rows, edit and delete stay off because they read the active row.
        If sheetData.RowCount > 0 Then
            ' The first row becomes active after every reload; UpdateInsuranceList may move it
            ' afterwards.
            SelectHokensyaRow(0)
            btn_Right.Enabled = True
            tlb_btn_Delete.Enabled = True
        Else
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
        End If
        ' Register stays off until the insert or update mode turns it on.
        btn_Left.Enabled = False
    End Sub

    ''' <summary>
    ''' 保険者一覧を更新し、指定された保険者の行にフォーカスをセットする
    ''' </summary>
    ''' <param name="targetInsurance">保険者TO（Nothingの場合は先頭行）</param>
    Private Sub UpdateInsuranceList(ByVal targetInsurance As Insurance)
        ' The reload selects row 0 when rows exist; with Nothing, as after a delete, that first
        ' row stays selected.
        SetInsuranceList()
        ' Shows the list tab so the selected row is visible.
        tab_List.SelectedIndex = 1
        If targetInsurance Is Nothing Then
            Exit Sub
        End If
        Dim listInsurance As Insurance
        For i As Integer = 0 To currentInsurances.Count - 1
            listInsurance = DirectCast(currentInsurances(i), Insurance)
            ' A period is matched by insurer number plus start month; with no match the selection
            ' stays on row 0.
            If listInsurance.GetInsuranceNo().Equals(targetInsurance.GetInsuranceNo()) _
                AndAlso listInsurance.GetStartMonth().Equals(targetInsurance.GetStartMonth()) Then
                SelectHokensyaRow(i)
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 指定された行を選択状態にする
    ''' </summary>
    ''' <param name="rowIndex">行index</param>
    Private Sub SelectHokensyaRow(ByVal rowIndex As Integer)
        ' Clearing first leaves a single selected row spanning the three list columns from column
        ' 0; the active row index is what GetSelectedInsurance reads.
        spr_Hokensya_Sheet1.ClearSelection()
        spr_Hokensya_Sheet1.ActiveRowIndex = rowIndex
        spr_Hokensya_Sheet1.AddSelection(rowIndex, 0, 1, 3)
    End Sub

    ''' <summary>
    ''' 選択されている保険者情報を取得し、画面に設定する
    ''' </summary>
    ''' <exception cref="BusinessException"></exception>
    Private Sub SetInsuranceData()
        ' The list entry supplies only the key; the full insurer with its services is fetched
        ' again and becomes currentInsurance, which AssembleInsurance later writes the input into.
        Dim selectedInsurance As Insurance = GetSelectedInsurance()
        Dim controller As InsuranceLedgerController = New InsuranceLedgerController()
        ' The start month lies in its own period, so it finds this row's period with its services.
        currentInsurance = controller.GetInsurance(selectedInsurance.GetInsuranceNo(), selectedInsurance.GetStartMonth())

        SetInsuranceData(currentInsurance)
    End Sub

    ''' <summary>
    ''' 保険者情報を設定する
    ''' </summary>
    ''' <param name="targetInsurance">保険者TO</param>
    Private Sub SetInsuranceData(ByVal targetInsurance As Insurance)
        ' Shared by edit (stored insurer) and new (fresh Insurance), so every field is read from
        ' the given TO.
        ied_HokensyaNo.Text = targetInsurance.GetInsuranceNo()
        ied_HokensyaName.Text = targetInsurance.GetInsuranceName()

        ' Reset first so that a type code matching no combo item leaves the combo empty instead of
        ' showing the previous insurer's type.
        icmb_HokensyaKubun.SelectedIndex = -1
        Dim insuranceTypeCode As String = targetInsurance.GetInsuranceTypeCode()
        For i As Integer = 0 To icmb_HokensyaKubun.Items.Count - 1
            ' The code is compared with the CodeName kept in each item's sub-item 1, as stored by
            ' SetInsuranceTypes.
            If insuranceTypeCode.Equals(DirectCast(icmb_HokensyaKubun.Items(i).SubItems(1).Value, CodeName).GetCode()) Then
                icmb_HokensyaKubun.SelectedIndex = i
                Exit For
            End If
        Next

        ied_StartMonth.Text = DateUtil.ToJapaneseMonth(targetInsurance.GetStartMonth())
        ' An open end month ("999999") is shown as the last month of the last era, which
        ' DateUtil.ToDominicalMonth turns back into "999999".
        If targetInsurance.GetEndMonth().Equals("999999") Then
            ied_EndMonth.Text = DateUtil.GetMaxJapaneseMonth()
        Else
            ied_EndMonth.Text = DateUtil.ToJapaneseMonth(targetInsurance.GetEndMonth())
        End If

        ' The services sheet is rebuilt last, from the same TO.
        SetInsuranceServices(targetInsurance)
    End Sub

    ''' <summary>
    ''' 基準該当サービス費比率を設定できるサービスを一覧に設定する
    ''' </summary>
    ''' <param name="targetInsurance">保険者TO</param>
    Private Sub SetInsuranceServices(ByVal targetInsurance As Insurance)
        ' Only services whose kind allows a rate are listed; an insurer with five services of
        ' which two allow a rate gets a two-row sheet, and the other three keep their TO values
        ' because AssembleInsurance updates only listed codes.
        Dim services As IList = New ArrayList()
        For Each service As InsuranceService In targetInsurance.GetInsuranceServices()
            If service.GetServiceKind().CanSetBseServiceExpenseRate() Then
                services.Add(service)
            End If
        Next

        ' Column 0 holds the code that AssembleInsurance uses to find the service, column 1 the
        ' name, and column 2 the rate that CheckData requires.
        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        sheetData.RowCount = 0
        sheetData.RowCount = services.Count
        Dim listService As InsuranceService
        For i As Integer = 0 To services.Count - 1
            listService = DirectCast(services(i), InsuranceService)
            sheetData.SetValue(i, 0, listService.GetServiceKindCode())
            sheetData.SetValue(i, 1, listService.GetServiceKindName())
            sheetData.SetValue(i, 2, listService.GetBaseServiceExpenseRate())
        Next
    End Sub

    ''' <summary>
    ''' デフォルトモードにする
    ''' </summary>
    Private Sub SetDefaultMode()
        ' Delete is allowed again only when the list has rows; the edit button keeps the state
        ' SetInsuranceList gave it, and clearing both flags ends the discard prompts.
        grp_HokensyaInfo.Enabled = False
        SetAllControlBackColor(Color.White)
        btn_Left.Enabled = False
        tlb_btn_Delete.Enabled = spr_Hokensya_Sheet1.RowCount > 0
        editting = False
        isNew = False
    End Sub

    ''' <summary>
    ''' 登録モードにする
    ''' </summary>
    Private Sub SetInsertMode()
        ' Delete stays off while a new insurer is entered, since it would act on the list's active
        ' row.
        tlb_btn_Delete.Enabled = False
        grp_HokensyaInfo.Enabled = True
        ' Both key fields are enabled again because update mode disables them.
        ied_HokensyaNo.Enabled = True
        ied_StartMonth.Enabled = True
        SetAllControlBackColor(Color.White)
        btn_Left.Enabled = True

        ' editting makes the other handlers ask before discarding; isNew makes RegistInsurance
        ' insert and CheckData run the insurer number checks.
        editting = True
        isNew = True
    End Sub

    ''' <summary>
    ''' 変更モードにする
    ''' </summary>
    Private Sub SetUpdateMode()
        tlb_btn_Delete.Enabled = False
        grp_HokensyaInfo.Enabled = True
        ' The insurer number and the start month are the key of the period, so they are fixed.
        ied_HokensyaNo.Enabled = False
        ied_StartMonth.Enabled = False
        SetAllControlBackColor(Color.White)
        btn_Left.Enabled = True
        ' Focus starts on the name because the key fields are disabled.
        Me.ActiveControl = ied_HokensyaName

        ' isNew False makes RegistInsurance modify, and lets CheckData skip the list period whose
        ' start month equals currentInsurance's.
        editting = True
        isNew = False
    End Sub

#End Region

#Region " コントロールから保険者情報への設定 "

    ''' <summary>
    ''' 選択中の保険者（保険者番号、開始年月）を取得する
    ''' </summary>
    Private Function GetSelectedInsurance() As Insurance
        ' Depends on currentInsurances matching the sheet row order; with no rows there is no
        ' valid index, which is why SetInsuranceList disables edit and delete.
        Return DirectCast(currentInsurances(spr_Hokensya_Sheet1.ActiveRowIndex), Insurance)
    End Function

    ''' <summary>
    ''' 保険者の新規作成を行う
    ''' </summary>
    Private Sub CreateNewInsurance()
        ' 編集中の場合、編集破棄の確認メッセージを表示
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If

        ' Clears the old input and service rows before currentInsurance is replaced.
        ClearInsuranceInfo()
        ' A new Insurance holds every service kind with its default rate and an open end month.
        currentInsurance = New Insurance()

        ' Insert mode is set before the fields are filled from the fresh TO.
        SetInsertMode()
        SetInsuranceData(currentInsurance)
        ' Focus goes to the insurer number, the first key field.
        Me.ActiveControl = ied_HokensyaNo
    End Sub

    ''' <summary>
    ''' 保険者の削除を行う
    ''' </summary>
    ''' <exception cref="BusinessException"></exception>
    Private Sub RemoveInsurance()
        ' The active row is read before the prompt; answering No changes nothing.
        Dim targetInsurance As Insurance = GetSelectedInsurance()

        ' 確認メッセージを表示
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            Dim controller As InsuranceLedgerController = New InsuranceLedgerController()
            controller.RemoveInsurance(targetInsurance)
            ' Nothing leaves the first row selected after the reload; the delete button state is
            ' reset there by row count.
            UpdateInsuranceList(Nothing)
        End If
    End Sub

    ''' <summary>
    ''' 保険者入力データをクリアする
    ''' </summary>
    Private Sub ClearInsuranceInfo()
        ' Clears input and service rows only; the mode and flags stay as they are, so callers
        ' follow with SetDefaultMode or a mode setter.
        ied_HokensyaNo.Text = String.Empty
        ied_HokensyaName.Text = String.Empty
        icmb_HokensyaKubun.SelectedIndex = -1
        ied_StartMonth.Value = Nothing
        ied_EndMonth.Value = Nothing
        spr_Service_Sheet1.Models.Data.RowCount = 0
    End Sub

    ''' <summary>
    ''' すべてのコントロールの背景色を設定する
    ''' </summary>
    ''' <param name="targetColor">背景色</param>
    Private Sub SetAllControlBackColor(ByVal targetColor As Color)
        ' Only these five input fields are recolored; the service sheet is not.
        ied_HokensyaNo.BackColor = targetColor
        ied_HokensyaName.BackColor = targetColor
        icmb_HokensyaKubun.BackColor = targetColor
        ied_StartMonth.BackColor = targetColor
        ied_EndMonth.BackColor = targetColor
    End Sub

#End Region

#Region " 入力チェック処理 "

    ''' <summary>
    ''' 入力値チェックを行う
    ''' </summary>
    ''' <exception cref="InvalidDataException"></exception>
    Private Sub CheckData()
        ' 背景色を白に戻す
        SetAllControlBackColor(Color.White)
        ' Checks run in screen order and stop at the first failure.
        UIDataValidator.CheckRequire(ied_HokensyaNo)                           ' 保険者番号必須チェック

        ' The number is checked only when it is entered; update mode keeps the stored number fixed,
        ' also one that came in by the ledger conversion.
        If isNew Then
            ' 保険者番号は6桁の数字
            If Not System.Text.RegularExpressions.Regex.IsMatch(ied_HokensyaNo.Text, "^[0-9]{6}$") Then
                ' A failed field turns pink; the next CheckData run turns all fields white again
                ' first.
                ied_HokensyaNo.BackColor = Color.Pink
                Throw New InvalidDataException("N166", ied_HokensyaNo)
            End If

            ' 保険者番号チェックデジット
            Try
                ' The check digit test lives in Insurance; its exception becomes a UI error bound
                ' to the number field.
                Insurance.ValidateInsuranceNo(ied_HokensyaNo.Text)
            Catch ex As InvalidInsuranceNoException
                ied_HokensyaNo.BackColor = Color.Pink
                Throw New InvalidDataException("N013", ied_HokensyaNo)
            End Try
        End If

        UIDataValidator.CheckRequire(ied_HokensyaName)                         ' 保険者名称必須チェック
        UIDataValidator.CheckRequire(icmb_HokensyaKubun)                       ' 保険者区分必須チェック
        UIDataValidator.CheckRange(ied_StartMonth, ied_EndMonth)               ' 適用期間必須・範囲チェック

        ' 同じ保険者の他の期間と重複していればエラー（新規時は同じ開始年月も重複）
        Dim listInsurance As Insurance
        ' Each other period of the same insurer is turned into a date range: its start month with
        ' "01" appended, to ToEndDate of its end month. When editing, the entry whose start month
        ' equals currentInsurance's is the period itself and is skipped; when new, every period of
        ' that number is checked, so an equal start month also counts.
        For i As Integer = 0 To currentInsurances.Count - 1
            listInsurance = DirectCast(currentInsurances(i), Insurance)
            If listInsurance.GetInsuranceNo().Equals(ied_HokensyaNo.Text) _
                AndAlso (isNew OrElse Not listInsurance.GetStartMonth().Equals(currentInsurance.GetStartMonth())) Then
                UIDataValidator.CheckOverlapping(ied_StartMonth, ied_EndMonth, _
                    listInsurance.GetStartMonth() & "01", ToEndDate(listInsurance.GetEndMonth()))
            End If
        Next

        ' 基準該当サービス費比率必須チェック
        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        For i As Integer = 0 To sheetData.RowCount - 1
            ' A rate cell left empty reads as Nothing and stops the save, with focus on the
            ' services sheet.
            If sheetData.GetValue(i, 2) Is Nothing Then
                Throw New InvalidDataException("N001", spr_Service)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 終了年月を月末日（yyyyMMdd）にする
    ''' </summary>
    ''' <param name="endMonth">終了年月</param>
    Private Function ToEndDate(ByVal endMonth As String) As String
        ' The open end month becomes eight nines, the same width as a yyyyMMdd date.
        If endMonth.Equals("999999") Then
            Return "99999999"
        End If
        ' The day is padded to two digits, so the result is eight characters; a 30-day month gets
        ' "30" appended.
        Return endMonth & DateUtil.GetDayOfEndOfMonth(endMonth).ToString("00")
    End Function

    ''' <summary>
    ''' 入力値より、保険者TOを組み立てる
    ''' </summary>
    ''' <returns>保険者TO</returns>
    Private Function AssembleInsurance() As Insurance
        ' The input is written into currentInsurance instead of a new TO, so services not shown on
        ' the sheet keep the rates it already holds.
        currentInsurance.SetInsuranceNo(ied_HokensyaNo.Text)
        currentInsurance.SetInsuranceName(ied_HokensyaName.Text)
        ' SelectedItem is set here because CheckData has already required the insurer type.
        currentInsurance.SetInsuranceType(DirectCast(icmb_HokensyaKubun.SelectedItem().SubItems(1).Value, CodeName).GetCode())
        currentInsurance.SetStartMonth(DateUtil.ToDominicalMonth(ied_StartMonth.Text))
        currentInsurance.SetEndMonth(DateUtil.ToDominicalMonth(ied_EndMonth.Text))

        Dim sheetData As ISheetDataModel = spr_Service_Sheet1.Models.Data
        For i As Integer = 0 To sheetData.RowCount - 1
            ' Each row's code from column 0 finds its service; CShort converts the cell value and
            ' throws OverflowException if it does not fit a Short.
            currentInsurance.GetInsuranceService(CStr(sheetData.GetValue(i, 0))) _
                .SetBaseServiceExpenseRate(CShort(sheetData.GetValue(i, 2)))
        Next

        Return currentInsurance
    End Function

#End Region

#Region " データ保存処理 "

    ''' <summary>
    ''' 保険者を登録または更新する
    ''' </summary>
    Private Sub RegistInsurance()
        Dim controller As InsuranceLedgerController = New InsuranceLedgerController()
        ' The return value is ignored because currentInsurance is changed in place.
        AssembleInsurance()
        If isNew Then
            controller.RegistInsurance(currentInsurance)
            ' isNew is reset only after the insert succeeds; after a failed insert it stays True,
            ' so a retry inserts again.
            isNew = False
        Else
            controller.ModifyInsurance(currentInsurance)
        End If
        ' Reloads the list and reselects the saved period by number and start month.
        UpdateInsuranceList(currentInsurance)
    End Sub

    ''' <summary>
    ''' 戻る。
    ''' </summary>
    Private Sub DoReturn()
        ' The menu is notified before disposal; answering No keeps the control open with its
        ' input.
        If editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                observable.NotifyMenu()
                Me.Dispose()
            End If
        Else
            observable.NotifyMenu()
            Me.Dispose()
        End If
    End Sub

#End Region

#Region " フォームイベント "

    ''' <summary>
    ''' クローズ要求された場合に処理を行う。
    ''' </summary>
    ''' <param name="e">フォームクローズイベント</param>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' During an application exit call the prompt is skipped and the close goes on; otherwise
        ' No cancels it, and nothing blocks the close when no edit is open.
        If editting Then
            If e.CloseReason <> CloseReason.ApplicationExitCall AndAlso _
                MessageBoxViewer.ShowDialog("C004") = DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

#End Region

#Region "コントロールイベント設定"

    ''' <summary>
    ''' テキストボックスがフォーカスを失った際の出来事を処理する。
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_HokensyaName.Leave
        ' Runs each time the name field loses focus, also outside edit mode; it is the only field
        ' wired to this check.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

#End Region

End Class
End Namespace
