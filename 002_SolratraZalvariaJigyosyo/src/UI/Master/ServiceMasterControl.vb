Imports FarPoint.Win.Spread.Model

Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace UI.Master
''' <summary>
''' 単位数マスタ登録画面
''' </summary>
''' <remarks>
''' 手入力の単位数マスタ(T1MST01、市町村特別給付はT1MST03、総合事業はT1MST05)を
''' 一覧表示し、登録・変更・削除する。標準マスタ取込み後は介護・予防サービスは登録できない。
''' </remarks>
Public Class ServiceMasterControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

#Region " Field "
    ''' <summary>市町村特別給付のサービス種類コード</summary>
    Private Const MUNICIPALITY_CODE As String = "81"
    ''' <summary>一覧の列(6列目は非表示でサービスTOを保持する)</summary>
    Private Const COL_SERVICE As Integer = 6

    ''' <summary>
    ''' Observers added here are told through NotifyMenu when DoReturn leaves the screen.
    ''' </summary>
    Private observable As UIObservable = New UIObservable
    ''' <summary>
    ''' Every read and write of the unit master goes through this controller. Its BusinessException
    ''' failures are shown as error dialogs by the handlers.
    ''' </summary>
    Private controller As Controller.Master.ServiceMasterController _
        = New Controller.Master.ServiceMasterController
    ''' <summary>編集中フラグ</summary>
    Private editting As Boolean = False
    ''' <summary>新規フラグ</summary>
    Private isNew As Boolean = False
#End Region

#Region " Constructor "
    ''' <summary>
    ''' The parameterless constructor builds the controls before the observer is registered.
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
    ''' SetServiceTypes has to run before SetDefaultMode. Selecting its first entry raises
    ''' SelectedIndexChanged, which loads the list that SetDefaultMode uses to enable Edit and
    ''' Delete.
    ''' </summary>
    Private Sub ServiceMasterControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            SetGuide()
            SetServiceTypes()
            SetDefaultMode()
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub SetGuide()
        ' Shows the screen's guide page from the application's HTML directory in the side browser.
        WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Master/ServiceMaster.html")
        ' Turning off drop targeting keeps a dragged file from replacing the guide page.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' サービス区分を設定する。介護・予防サービスは標準マスタを取り込むまでのみ登録できる。
    ''' </summary>
    Private Sub SetServiceTypes()
        ' The combo is rebuilt on each call. The SelectedIndexChanged handler does nothing while
        ' no item is selected.
        icmb_ServiceType.Items.Clear()
        ' When IsImported(True) returns True, the care and preventive categories are left out, and
        ' index 0 becomes the community-based category.
        If Not controller.IsImported(True) Then
            AddServiceType("介護サービス", ServiceType.CareService)
            AddServiceType("予防サービス", ServiceType.PreservationService)
        End If
        AddServiceType("地域密着型サービス", ServiceType.BENEFIT_SERVICE)
        AddServiceType("市町村特別給付", ServiceType.MUNICIPALITY_BENEFIT)
        AddServiceType("総合事業サービス", ServiceType.EnterpriseService)
        ' SelectedIndexChanged fills the list.
        icmb_ServiceType.SelectedIndex = 0
    End Sub

    Private Sub AddServiceType(ByVal name As String, ByVal serviceType As ServiceType)
        ' The ServiceType is added as a sub item of the item. GetSelectedServiceType reads it back
        ' at index 1.
        Dim itemIndex As Integer = icmb_ServiceType.Items.Add(name)
        icmb_ServiceType.Items(itemIndex).SubItems.Add(serviceType)
    End Sub

    Private Function GetSelectedServiceType() As ServiceType
        ' Reads back the ServiceType that AddServiceType attached to the selected item.
        Return DirectCast(icmb_ServiceType.SelectedItem.SubItems(1).Value, ServiceType)
    End Function

    ''' <summary>
    ''' The enterprise category decides the insurer number field, the visible first column, the list
    ''' source and the TO type that is built.
    ''' </summary>
    Private Function IsEnterprise() As Boolean
        Return GetSelectedServiceType() = ServiceType.EnterpriseService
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
                CreateNewService()
            Case 3
                Try
                    ' Only Delete can reach the controller from the toolbar, so its
                    ' BusinessException is caught here.
                    RemoveService()
                Catch ex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try
        End Select
    End Sub

    ''' <summary>
    ''' 選択中のサービスを編集状態にする
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        ' While a form is being edited, leaving it needs the C002 confirmation. On No, the input
        ' is kept.
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        Dim service As CareService = GetSelectedService()
        If service Is Nothing Then
            Exit Sub
        End If
        ' The list TO is shown as it is, with no second read from the controller.
        SetServiceData(service)
        SetUpdateMode()
    End Sub

    ''' <summary>
    ''' 入力中のサービスを登録する
    ''' </summary>
    Private Sub btn_Left_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Left.Click
        Try
            CheckData()
            Dim service As CareService = AssembleService()
            ' RegistService chooses insert or update, and the enterprise or care variant.
            RegistService(service)
            ClearServiceInfo()
            ' SetDefaultMode runs before the reload, and SetServiceList then sets Edit and Delete
            ' from the new row count.
            SetDefaultMode()
            SetServiceList(service)
        Catch ex As InvalidDataException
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
    Private Sub icmb_ServiceType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles icmb_ServiceType.SelectedIndexChanged
        ' Skips the moment when the combo has no selection.
        If icmb_ServiceType.SelectedItem Is Nothing Then
            Exit Sub
        End If
        Try
            ' Changing category drops the form without asking. The combo is disabled while
            ' editing, so this happens only in default mode.
            ClearServiceInfo()
            SetDefaultMode()
            SetServiceList(Nothing)
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_List.CellDoubleClick
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' The clicked row is made active first, because btn_Right_Click edits the active row.
        SelectServiceRow(e.Row)
        btn_Right_Click(sender, e)
        ' Cancelling the event stops the spread's own handling, since the selection is set here.
        e.Cancel = True
    End Sub

    Private Sub spr_List_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
        Handles spr_List.CellClick
        If e.ColumnHeader Then
            Exit Sub
        End If
        ' On Yes the form is cleared and default mode restored before the new row is selected. On
        ' No the click is cancelled.
        If editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                ClearServiceInfo()
                SetDefaultMode()
            Else
                e.Cancel = True
                Exit Sub
            End If
        End If
        ' Edit and Delete depend only on the row count here, so selecting a row needs no mode
        ' change.
        SelectServiceRow(e.Row)
        e.Cancel = True
    End Sub
#End Region

#Region " 一覧表示 "
    ''' <summary>
    ''' 選択中の区分のサービス一覧を設定し、指定されたサービスの行を選択する
    ''' </summary>
    Private Sub SetServiceList(ByVal target As CareService)
        Dim services As IList
        If IsEnterprise() Then
            ' An empty category matches the rows registered by hand, whose category is NULL.
            services = controller.GetEnterpriseServices(New EnterpriseService)
        Else
            ' Other categories read care services filtered by the selected ServiceType.
            services = controller.GetCareServices(GetSelectedServiceType())
        End If
        ' A Nothing result from the controller is handled as an empty list.
        If services Is Nothing Then
            services = New ArrayList
        End If

        Dim sheetData As ISheetDataModel = spr_List_Sheet1.Models.Data
        sheetData.RowCount = 0
        sheetData.RowCount = services.Count
        ' Stays 0 when no target is given or none matches, so the first row is selected.
        Dim selectIndex As Integer = 0
        For i As Integer = 0 To services.Count - 1
            Dim service As CareService = DirectCast(services(i), CareService)
            ' Only enterprise TOs carry an insurer number. Other rows leave column 0 empty, and
            ' that column is hidden outside the enterprise category.
            If TypeOf service Is EnterpriseService Then
                sheetData.SetValue(i, 0, DirectCast(service, EnterpriseService).GetInsuranceNo())
            End If
            ' The kind code and item code are shown joined as one service code.
            sheetData.SetValue(i, 1, service.GetServiceKindCode() & service.GetServiceItemCode())
            sheetData.SetValue(i, 2, service.GetServiceName())
            sheetData.SetValue(i, 3, StringConverter.ToCommaEditZeroToZero(service.GetUnitage()))
            sheetData.SetValue(i, 4, DateUtil.ToJapaneseDate(service.GetStartDate()))
            ' An end date of 99999999 means no end and shows as an empty cell.
            sheetData.SetValue(i, 5, If(service.GetEndDate() = "99999999", "", DateUtil.ToJapaneseDate(service.GetEndDate())))
            sheetData.SetValue(i, COL_SERVICE, service)
            ' IsSameKey compares key values, so the saved service is found again in the reloaded
            ' list.
            If Not target Is Nothing AndAlso IsSameKey(service, target) Then
                selectIndex = i
            End If
        Next
        spr_List_Sheet1.Columns.Get(0).Visible = IsEnterprise()

        ' As in SetDefaultMode, Edit and Delete follow whether the list has any rows.
        If sheetData.RowCount > 0 Then
            SelectServiceRow(selectIndex)
            btn_Right.Enabled = True
            tlb_btn_Delete.Enabled = True
        Else
            spr_List_Sheet1.ClearSelection()
            btn_Right.Enabled = False
            tlb_btn_Delete.Enabled = False
        End If
    End Sub

    Private Sub SelectServiceRow(ByVal rowIndex As Integer)
        spr_List_Sheet1.ClearSelection()
        spr_List_Sheet1.ActiveRowIndex = rowIndex
        ' The highlight spans COL_SERVICE (6) columns, columns 0 to 5, leaving out the hidden TO
        ' column.
        spr_List_Sheet1.AddSelection(rowIndex, 0, 1, COL_SERVICE)
    End Sub

    ''' <summary>
    ''' 選択中のサービスを返す(一覧が空の場合はNothing)
    ''' </summary>
    Private Function GetSelectedService() As CareService
        ' A negative active index means no row is active.
        If spr_List_Sheet1.RowCount = 0 OrElse spr_List_Sheet1.ActiveRowIndex < 0 Then
            Return Nothing
        End If
        Return DirectCast(spr_List_Sheet1.Models.Data.GetValue(spr_List_Sheet1.ActiveRowIndex, COL_SERVICE), CareService)
    End Function

    ''' <summary>
    ''' 主キー(保険者番号・サービス種類・サービス項目・適用開始年月日)が同じならTrue
    ''' </summary>
    Private Function IsSameKey(ByVal service As CareService, ByVal target As CareService) As Boolean
        ' Insurer numbers are compared only when both sides are enterprise TOs. Otherwise the
        ' result rests on kind code, item code and start date alone.
        If TypeOf service Is EnterpriseService AndAlso TypeOf target Is EnterpriseService _
            AndAlso Not DirectCast(service, EnterpriseService).GetInsuranceNo().Equals(DirectCast(target, EnterpriseService).GetInsuranceNo()) Then
            Return False
        End If
        Return service.GetServiceKindCode().Equals(target.GetServiceKindCode()) _
            AndAlso service.GetServiceItemCode().Equals(target.GetServiceItemCode()) _
            AndAlso service.GetStartDate().Equals(target.GetStartDate())
    End Function
#End Region

#Region " モード "
    Private Sub SetDefaultMode()
        grp_Input.Enabled = False
        btn_Left.Enabled = False
        icmb_ServiceType.Enabled = True
        tlb_btn_New.Enabled = True
        ' Delete and Edit are offered whenever the list has rows.
        tlb_btn_Delete.Enabled = spr_List_Sheet1.RowCount > 0
        btn_Right.Enabled = spr_List_Sheet1.RowCount > 0
        editting = False
        isNew = False
    End Sub

    Private Sub SetInsertMode()
        grp_Input.Enabled = True
        ' The insurer number can be entered only in the enterprise category.
        ied_HokenNo.Enabled = IsEnterprise()
        ' Municipal benefits are read back under kind code 81 only, so the code is fixed.
        ied_ServiceKindCode.Enabled = GetSelectedServiceType() <> ServiceType.MUNICIPALITY_BENEFIT
        ied_ServiceItemCode.Enabled = True
        idt_StartDate.Enabled = True
        btn_Left.Enabled = True
        ' The category cannot change while a form is open, so the form always belongs to the
        ' category being listed.
        icmb_ServiceType.Enabled = False
        tlb_btn_Delete.Enabled = False
        editting = True
        isNew = True
    End Sub

    Private Sub SetUpdateMode()
        grp_Input.Enabled = True
        ' The key is fixed while updating.
        ied_HokenNo.Enabled = False
        ied_ServiceKindCode.Enabled = False
        ied_ServiceItemCode.Enabled = False
        idt_StartDate.Enabled = False
        btn_Left.Enabled = True
        icmb_ServiceType.Enabled = False
        tlb_btn_Delete.Enabled = False
        editting = True
        isNew = False
    End Sub
#End Region

#Region " 入力 "
    Private Sub CreateNewService()
        If editting AndAlso MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
            Exit Sub
        End If
        ClearServiceInfo()
        ' Municipal benefits get kind code 81 filled in before SetInsertMode disables that field.
        If GetSelectedServiceType() = ServiceType.MUNICIPALITY_BENEFIT Then
            ied_ServiceKindCode.Text = MUNICIPALITY_CODE
        End If
        SetInsertMode()
        ied_ServiceKindCode.Focus()
    End Sub

    Private Sub ClearServiceInfo()
        ied_HokenNo.Text = String.Empty
        ied_ServiceKindCode.Text = String.Empty
        ied_ServiceItemCode.Text = String.Empty
        ied_ServiceName.Text = String.Empty
        ' An empty unitage or start date fails CheckData's required checks. An empty end date
        ' means no end.
        inm_Unitage.Value = Nothing
        idt_StartDate.Value = Nothing
        idt_EndDate.Value = Nothing
        SetAllControlBackColor(Color.White)
    End Sub

    Private Sub SetAllControlBackColor(ByVal targetColor As Color)
        ied_HokenNo.BackColor = targetColor
        ied_ServiceKindCode.BackColor = targetColor
        ied_ServiceItemCode.BackColor = targetColor
        ied_ServiceName.BackColor = targetColor
        inm_Unitage.BackColor = targetColor
        idt_StartDate.BackColor = targetColor
        idt_EndDate.BackColor = targetColor
    End Sub

    Private Sub SetServiceData(ByVal service As CareService)
        ' Non-enterprise services have no insurer number, so the field is emptied so that none
        ' from an earlier service remains.
        If TypeOf service Is EnterpriseService Then
            ied_HokenNo.Text = DirectCast(service, EnterpriseService).GetInsuranceNo()
        Else
            ied_HokenNo.Text = String.Empty
        End If
        ied_ServiceKindCode.Text = service.GetServiceKindCode()
        ied_ServiceItemCode.Text = service.GetServiceItemCode()
        ied_ServiceName.Text = service.GetServiceName()
        inm_Unitage.Value = service.GetUnitage()
        ' Dates are yyyyMMdd text. An empty string or 99999999 leaves the control empty.
        idt_StartDate.Value = ToDateValue(service.GetStartDate())
        idt_EndDate.Value = ToDateValue(service.GetEndDate())
    End Sub

    ''' <summary>
    ''' yyyyMMdd(99999999は期限なし)を日付に変換する
    ''' </summary>
    Private Function ToDateValue(ByVal yyyymmdd As String) As Date?
        ' Any other value is passed to DateUtil.ToDate as a full yyyyMMdd date.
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
        SetAllControlBackColor(Color.White)
        ' Enterprise entries need an insurer number of exactly six digits, matching ^\d{6}$. For
        ' example, 12345 or 12345a turns the field pink and raises N166.
        If IsEnterprise() Then
            UIDataValidator.CheckRequire(ied_HokenNo)
            If Not System.Text.RegularExpressions.Regex.IsMatch(ied_HokenNo.Text, "^\d{6}$") Then
                ied_HokenNo.BackColor = Color.Pink
                Throw New InvalidDataException("N166", ied_HokenNo)
            End If
        End If
        UIDataValidator.CheckRequire(ied_ServiceKindCode)
        UIDataValidator.CheckContainHalfSpace(ied_ServiceKindCode)
        ' The kind code is checked with CheckDigitNumber with 2, and the item code below with 4.
        UIDataValidator.CheckDigitNumber(ied_ServiceKindCode, 2)
        UIDataValidator.CheckRequire(ied_ServiceItemCode)
        UIDataValidator.CheckContainHalfSpace(ied_ServiceItemCode)
        UIDataValidator.CheckDigitNumber(ied_ServiceItemCode, 4)
        UIDataValidator.CheckRequire(ied_ServiceName)
        UIDataValidator.CheckRequire(inm_Unitage)
        UIDataValidator.CheckRequire(idt_StartDate)
        ' The end date is optional. Its order against the start date is checked only when one is
        ' given.
        If idt_EndDate.Value.HasValue Then
            UIDataValidator.CheckRange(idt_StartDate, idt_EndDate)
        End If

        ' 新規作成時のみ-重複チェック
        If isNew Then
            ' The TO is built the same way it will be saved and compared with each listed row by
            ' IsSameKey. The list holds only the current category, so only its rows are checked.
            Dim entered As CareService = AssembleService()
            For rowIndex As Integer = 0 To spr_List_Sheet1.RowCount - 1
                Dim listed As CareService = DirectCast(spr_List_Sheet1.Models.Data.GetValue(rowIndex, COL_SERVICE), CareService)
                If IsSameKey(listed, entered) Then
                    ied_ServiceItemCode.BackColor = Color.Pink
                    Throw New InvalidDataException("N066", ied_ServiceItemCode)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' 入力値よりサービスTOを組み立てる
    ''' </summary>
    Private Function AssembleService() As CareService
        Dim service As CareService
        ' New entries get a fresh TO of the category's type. Updates change the selected list TO
        ' in place.
        If isNew Then
            If IsEnterprise() Then
                Dim enterpriseService As New EnterpriseService
                enterpriseService.SetInsuranceNo(ied_HokenNo.Text)
                ' The creation date comes from the current clock. CheckData's duplicate check also
                ' builds a TO, so this runs during validation too.
                enterpriseService.SetCreateYMD(DateUtil.ToDominicalDate(DateTime.Now))
                service = enterpriseService
            Else
                service = New CareService
            End If
            ' Category, kind, item and start date are set only for new entries, and they form the
            ' key that IsSameKey compares together with the insurer number.
            service.SetServiceType(GetSelectedServiceType())
            service.SetServiceKindCode(ied_ServiceKindCode.Text)
            service.SetServiceItemCode(ied_ServiceItemCode.Text)
            service.SetStartDate(DateUtil.ToDominicalDate(idt_StartDate.Value.Value))
        Else
            ' The selected entry keeps its key and every value this screen does not show.
            service = GetSelectedService()
        End If
        service.SetServiceName(ied_ServiceName.Text)
        ' CheckData has required the unitage, so CInt is given a value.
        service.SetUnitage(CInt(inm_Unitage.Value))
        If idt_EndDate.Value.HasValue Then
            service.SetEndDate(DateUtil.ToDominicalDate(idt_EndDate.Value.Value))
        Else
            ' No end date is stored as 99999999, which the list and ToDateValue show as empty.
            service.SetEndDate("99999999")
        End If
        Return service
    End Function

    Private Sub RegistService(ByVal service As CareService)
        ' The TO's runtime type, not the combo, chooses between the enterprise and care controller
        ' calls.
        If TypeOf service Is EnterpriseService Then
            If isNew Then
                controller.RegistEnterpriseService(DirectCast(service, EnterpriseService))
            Else
                controller.ModifyEnterpriseService(DirectCast(service, EnterpriseService))
            End If
        Else
            If isNew Then
                controller.RegistCareService(service)
            Else
                controller.ModifyCareService(service)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 選択中のサービスを削除する
    ''' </summary>
    ''' <exception cref="BusinessException"></exception>
    Private Sub RemoveService()
        Dim service As CareService = GetSelectedService()
        ' Nothing is returned for an empty list, and then nothing is deleted.
        If service Is Nothing Then
            Exit Sub
        End If
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            If TypeOf service Is EnterpriseService Then
                controller.RemoveEnterpriseService(DirectCast(service, EnterpriseService))
            Else
                controller.RemoveCareService(service)
            End If
            ClearServiceInfo()
            SetDefaultMode()
            ' The list is reloaded with no target, so the first row, if there is one, becomes
            ' selected.
            SetServiceList(Nothing)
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
