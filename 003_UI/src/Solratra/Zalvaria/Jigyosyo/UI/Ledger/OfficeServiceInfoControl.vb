' Edits the list of services one office provides. A spread sheet shows the services of the current
' office, and the combo boxes, date field and number field below it build one service entry at a
' time. Choosing a service type fills the service-kind list. Choosing a kind enables the fields
' that kind needs and refills the area, specific-office and treatment-improvement lists. The down
' button validates the fields, assembles an OfficeService, adds it to the office or replaces a
' matching entry, and redraws the list; the up button and a double-click load a copy of the
' selected row back into the fields. SetOfficeServices must run before the buttons are used,
' because nearly every handler reads currentOffice, while the state, officeService and
' officeKijyunhiyougakuFlag fields carry the edit mode and base-cost dialog results between
' handlers.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Util.Info


Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger

Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Office type code that selects which service types are visible and which controller query
    ''' fills the kind list. "6" is enterprise-only mode: the type combo is preselected and locked,
    ''' and only the kind combo is enabled. Empty after ClearOfficeServiceInfo.
    ''' </summary>
    Private officeTypeCode As String = ""
    ''' <summary>
    ''' Set only by SetOfficeServices. The sheet is rebuilt from its GetOfficeServices list, and
    ''' IsRecentService indexes that list with sheet row numbers, so both are read by the same
    ''' index.
    ''' </summary>
    Private currentOffice As Office
    ''' <summary>
    ''' Created on the first click of the care manager button and reused for later clicks.
    ''' </summary>
    Private careManagerForm As CareManagerForm
    ''' <summary>
    ''' Created on the first click of the base-cost button and reused afterwards.
    ''' </summary>
    Private officeKijyunhiyougakuForm As OfficeKijyunhiyougakuForm
    ''' <summary>
    ''' True means AssembleOfficeService works out meal and residence costs itself. The base-cost
    ''' dialog sets it to False so that the next assembly takes the values held in officeService.
    ''' AssembleOfficeService and SetInsertMode set it back to True.
    ''' </summary>
    Private officeKijyunhiyougakuFlag As Boolean = True
    ''' <summary>
    ''' Working holder that the SetSyokuhiKyojuhi methods fill. AssembleOfficeService replaces it
    ''' with a new instance before filling it, so each assembled service receives its own cost
    ''' object.
    ''' </summary>
    Private foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = New OfficeServiceFoodResidentBaseCost()
    Private communityCareManagerForm As CommunityCareManagerForm
    ''' <summary>
    ''' Normal while a new entry is typed. Editting while the latest row of a kind is loaded for
    ''' change. Reference while an older row is only shown. IsEditting and the base-cost button both
    ''' branch on this value.
    ''' </summary>
    Private state As EdittingState = EdittingState.Normal
    ''' <summary>
    ''' Only its first two characters are used, as the page anchor in btn_ChiikiList_Click.
    ''' </summary>
    Private officeNo As String = ""
    ''' <summary>
    ''' Service handed to the base-cost dialog. For a new entry it is built once and reused until
    ''' SetInsertMode clears it; for an edited row it is the row's own object.
    ''' </summary>
    Private officeService As OfficeService

    Public officeKijyunhiyougakuOpenFlag As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Tells callers whether the entry fields hold input that would be lost, so they can ask C002
    ''' first. It returns False in Reference state or when every field is at the value ClearData
    ''' leaves: empty texts, no start month and the "none" social-welfare radio checked. For office
    ''' type "6" the service type combo is left out of the test because it is always preselected.
    ''' </summary>
    Friend Function IsEditting() As Boolean
        If Me.state.Equals(EdittingState.Reference) Then
            Return False
        End If

        If officeTypeCode.Equals("6") Then
            If Me.icmb_ServiceKind.Text.Equals(String.Empty) AndAlso _
                    Me.idt_StartNengetsu.Value Is Nothing AndAlso _
                    Me.inm_Waribiki.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_ChiikiKubun.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_TokuteiJigyousyo.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_Syogukaizen.Text.Equals(String.Empty) AndAlso _
                    Me.rdo_SyahukuNasi.Checked Then
                Return False
            End If
        Else
            If Me.icmb_ServiceType.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_ServiceKind.Text.Equals(String.Empty) AndAlso _
                    Me.idt_StartNengetsu.Value Is Nothing AndAlso _
                    Me.inm_Waribiki.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_ChiikiKubun.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_TokuteiJigyousyo.Text.Equals(String.Empty) AndAlso _
                    Me.icmb_Syogukaizen.Text.Equals(String.Empty) AndAlso _
                    Me.rdo_SyahukuNasi.Checked Then
                Return False
            End If
        End If
        Return True
    End Function

    '事業所サービス一覧の設定
    Friend Sub SetOfficeServices(ByVal office As Office)
        ' Stored before the list is filled because SetOfficeServiceListData selects row 0, and
        ' that path calls IsRecentService, which reads currentOffice.
        currentOffice = office
        SetOfficeServiceListData(office.GetOfficeServices())
    End Sub

    '事業所サービス種類の初期設定
    Friend Sub SetDefaultData()
        ' Only makes every service type item visible again and empties the text; the items loaded
        ' at Load time are kept.
        SetServiceTypes()
    End Sub

    '事業所サービス情報のクリア
    Friend Sub ClearOfficeServiceInfo()
        ' Emptied first so that ClearData also resets the service type combo, which it skips while
        ' the code is "6".
        officeTypeCode = String.Empty
        ClearData()
        ClearSpreadData()
        Me.lbl_CareManager.Text = ""
        Me.lbl_CareManager.Enabled = False
    End Sub

    '事業所タイプコードの設定
    Friend Sub SetOfficeTypeCode(ByVal officeTypeCode As String)
        ' Stored before ClearData so that its "6" test already uses the new code.
        Me.officeTypeCode = officeTypeCode
        ClearData()

        ' Puts the controls into the new-entry layout before the type list is adjusted. For "6",
        ' SetEnterpriseServiceType then selects the type item, which raises the type handler when
        ' the index changes and fills the kind list.
        SetInsertMode()

        Select Case officeTypeCode
            ' "4" shows every type except code "3"; "5" hides codes "1" and "2"; "6" fixes the
            ' type to code "4"; any other code shows all types.
            Case "4"
                SetServiceTypes()
                ' SetServiceTypes has to run first to unhide every item; otherwise items hidden
                ' for the previous office type would stay hidden.
                SetOtherServiceTypes()
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
            Case "5"
                SetServiceTypes()
                SetCommunityServiceType()
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
            Case "6"
                SetEnterpriseServiceType()
                icmb_ServiceType.Enabled = False
                icmb_ServiceKind.Enabled = True
            Case Else
                SetServiceTypes()
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
        End Select
    End Sub

    ''' <summary>
    ''' Empties the sheet and returns to new-entry layout without touching the values in the fields.
    ''' </summary>
    Friend Sub SetDefaultMode()
        ClearSpreadData()
        SetInsertMode()
    End Sub

    ''' <summary>
    ''' Only the type combo, or the kind combo for office type "6", stays enabled. Every dependent
    ''' field stays disabled until a kind is chosen and SetServiceMode enables what that kind needs.
    ''' It also drops officeService so the next base-cost dialog starts from a fresh service, and it
    ''' resets the cost flag and the edit state.
    ''' </summary>
    Friend Sub SetInsertMode()
        If officeTypeCode.Equals("6") Then
            Me.icmb_ServiceType.Enabled = False
            Me.icmb_ServiceKind.Enabled = True
        Else
            Me.icmb_ServiceType.Enabled = True
            Me.icmb_ServiceKind.Enabled = False
        End If
        Me.lbl_Waribikiritsu.Enabled = False
        Me.inm_Waribiki.Enabled = False
        Me.lbl_ChiikiKubun.Enabled = False
        Me.icmb_ChiikiKubun.Enabled = False
        Me.btn_ChiikiList.Enabled = False
        Me.lbl_Syahuku.Enabled = False
        Me.btn_Kijyunhoyiogaku.Enabled = False
        Me.lbl_TokuteiJigyousyo.Enabled = False
        Me.icmb_TokuteiJigyousyo.Enabled = False
        Me.lbl_Syogukaizen.Enabled = False
        Me.icmb_Syogukaizen.Enabled = False
        Me.grp_SyahukuKeigen.Enabled = False
        Me.grp_Touroku.Enabled = True
        Me.btn_Down.Enabled = True

        Me.officeService = Nothing
        Me.officeKijyunhiyougakuFlag = True
        Me.state = EdittingState.Normal
    End Sub

    '
    'コントロールイベント 
    '
    Private Sub OfficeServiceInfoControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' In the designer the controller must not be called, so the setup below is skipped.
        If Me.DesignMode Then
            Return
        End If

        ToolTip1.SetToolTip(Me.btn_ChiikiList, "都道府県別　地域区分適用地域一覧表を参照")
        ' The type combo is loaded once here; later code only shows, hides or selects these items.
        SetAllServiceTypes()

    End Sub

    Private Sub btn_Down_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) _
                                Handles btn_Down.Click

        ' CheckData runs first, and any InvalidDataException it throws skips the rest and reaches
        ' the first Catch.
        Try
            CheckData()
            ' Despite its name, this reads the code of the selected service type. For office type
            ' "6" or type "4", a start month before 201504 is rejected with N002. Months are
            ' six-digit yyyymm strings, so string order matches time order: "201503" is below
            ' "201504" and is rejected, while "201504" passes.
            Dim newServiceKindCode As String = DirectCast(icmb_ServiceType.SelectedItem.SubItems.Item(1).Value, CodeName).GetCode
            Dim newStartMonth As String = DateUtil.ToDominicalMonth(idt_StartNengetsu.Text)
            If officeTypeCode.Equals("6") OrElse newServiceKindCode.Equals("4") Then
                If newStartMonth.CompareTo("201504") < 0 Then
                    idt_StartNengetsu.BackColor = Color.Pink
                    Throw New InvalidDataException("N002", idt_StartNengetsu)

                End If
            End If
            ' HasSameService matches on type, kind code and start month. When it matches, C009
            ' asks whether to overwrite: Yes removes the old entry and adds the new one, No
            ' returns with the fields unchanged.
            Dim serviceInfo As OfficeService = AssembleOfficeService()
            If HasSameService(serviceInfo) Then
                If MessageBoxViewer.ShowDialog("C009") = DialogResult.Yes Then
                    currentOffice.RemoveOfficeService(serviceInfo)
                    currentOffice.AddOfficeService(serviceInfo, Office.buttonModule.UPDATE)
                Else
                    Return
                End If
            Else
                currentOffice.AddOfficeService(serviceInfo, Office.buttonModule.UPDATE)
            End If
            ' The list is redrawn from the office and the new entry's row is selected before the
            ' fields are cleared for the next entry.
            SetOfficeServiceListData(currentOffice.GetOfficeServices())
            SelectServiceInfoRow(serviceInfo)
            ClearData()
            SetInsertMode()
            Me.spr_ServiceList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, _
                                              FarPoint.Win.Spread.HorizontalPosition.Nearest)

            ' ClearData leaves the type combo alone for office type "6", so the fixed type item is
            ' selected again here to make the kind list ready for the next entry.
            If officeTypeCode.Equals("6") Then
                SetEnterpriseServiceType()
            End If
        Catch ex As InvalidDataException
            ' An exception with an empty code shows no message. Otherwise the message is shown and
            ' focus moves to the control attached to the exception, whose back color was already
            ' set to pink.
            If Not ex.GetCode().Equals("") Then
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If ex.GetControl() IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' After an optional C002 confirmation, a copy of the selected row is loaded into the fields,
    ''' and SetUpdateMode then decides whether the row may be edited or only viewed.
    ''' </summary>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        If Me.IsEditting() Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
                Return
            End If
        End If
        SetOfficeServiceData()
        SetUpdateMode()
    End Sub

    ''' <summary>
    ''' After the C003 confirmation, the active row's service is removed and the list is redrawn.
    ''' Redrawing first matters: SetOfficeServiceListData leaves the care manager button disabled
    ''' when no care-manager kind remains, and only in that case are the office's care managers
    ''' cleared.
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            Dim rowIndex = Me.spr_ServiceList_Sheet1.ActiveRowIndex
            currentOffice.RemoveOfficeService(GetSelectedOfficeService())
            SetOfficeServiceListData(currentOffice.GetOfficeServices())
            If Me.btn_CareManager.Enabled = False Then
                currentOffice.ClearAllCareManagers()
            End If
            ClearData()
            SetInsertMode()
            ' With no rows left, the up and delete buttons are disabled because both read the
            ' active row; otherwise the first row becomes active.
            If Me.spr_ServiceList_Sheet1.RowCount = 0 Then
                Me.btn_Up.Enabled = False
                Me.btn_Delete.Enabled = False
            Else
                SelectServiceInfoRow(0)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Looks at every service kind the office has. Kinds 46 and AF open the community care manager
    ''' form; 43, 73, 75 and 77 open the care manager form. When both groups are present the
    ''' community form is the one shown, and when neither is present no form opens.
    ''' </summary>
    Private Sub btn_CareManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_CareManager.Click
        Dim serviceInfos = currentOffice.GetOfficeServices()
        Dim isCareManagerVisibled As Boolean = False
        Dim isCommunityCareManagerVisibled As Boolean = False
        For Each serviceInfo As OfficeService In serviceInfos
            Select Case serviceInfo.GetServiceKind().GetServiceKindCode()
                Case "43", "73", "75", "77"
                    isCareManagerVisibled = True
                Case "46", "AF"
                    isCommunityCareManagerVisibled = True
            End Select
        Next

        If isCommunityCareManagerVisibled Then
            If communityCareManagerForm Is Nothing Then
                communityCareManagerForm = New CommunityCareManagerForm()
            End If
            communityCareManagerForm.ShowDialog(Me, currentOffice)
        ElseIf isCareManagerVisibled Then
            If careManagerForm Is Nothing Then
                careManagerForm = New CareManagerForm()
            End If
            careManagerForm.ShowDialog(Me, currentOffice)
        End If

    End Sub

    Private Sub spr_ServiceList_DoubleClick(ByVal sender As Object, _
                                            ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
                                            Handles spr_ServiceList.CellDoubleClick
        ' Double-clicks on a column header are ignored. Otherwise it does what the up button does,
        ' and Cancel stops the sheet's own double-click handling.
        If e.ColumnHeader Then
            Return
        End If

        btn_Up_Click(sender, e)
        e.Cancel = True
    End Sub



    Private Sub spr_ServiceList_Click(ByVal sender As Object, _
                                    ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
                                    Handles spr_ServiceList.CellClick
        If e.ColumnHeader Then
            Return
        End If

        ' If the user declines C002, Cancel keeps the old selection and the fields keep their
        ' input. Otherwise the fields are cleared and the clicked row is selected.
        If Me.IsEditting() Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
                e.Cancel = True
                Return
            End If
        End If

        ClearData()
        SetInsertMode()
        SelectServiceInfoRow(e.Row)
    End Sub


    ''' <summary>
    ''' Keeps the delete button matched to the newly selected row: only the latest entry of a kind
    ''' can be deleted.
    ''' </summary>
    Private Sub spr_ServiceList_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_ServiceList.SelectionChanged

        If Me.spr_ServiceList_Sheet1.RowCount <= 0 Then
            Return
        End If

        Dim rowIndex As Integer = e.Range.Row

        If Not IsRecentService(rowIndex) Then
            Me.btn_Delete.Enabled = False
        Else
            Me.btn_Delete.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' ClearData sets the type combo to -1, which raises this handler again; that nested call finds
    ''' no selected item, disables the kind combo and returns. The chosen index is saved first and
    ''' put back with the handler detached, so restoring it does not clear the fields a second time.
    ''' The handler is attached again once the kind list is filled.
    ''' </summary>
    Private Sub icmb_ServiceType_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles icmb_ServiceType.SelectedIndexChanged
        If icmb_ServiceType.SelectedItem Is Nothing Then
            icmb_ServiceKind.Enabled = False
            Return
        End If
        Dim newIndex As Integer = icmb_ServiceType.SelectedIndex
        ClearData()
        SetInsertMode()

        RemoveHandler icmb_ServiceType.SelectedIndexChanged, AddressOf icmb_ServiceType_SelectedIndexChanged
        icmb_ServiceType.SelectedIndex = newIndex

        Dim serviceType As ServiceType = Nothing
        ' Codes 1 to 4 map to the four types. Any other code leaves serviceType at Nothing, which
        ' is enum value 0.
        Dim serviceTypeCode As String = DirectCast(icmb_ServiceType.SelectedItem.SubItems.Item(1).Value, CodeName).GetCode
        Select Case serviceTypeCode
            Case "1"
                serviceType = ServiceType.Kaigo
            Case "2"
                serviceType = ServiceType.Yobou
            Case "3"
                serviceType = ServiceType.Community
            Case "4"
                serviceType = ServiceType.EnterpriseLimited
        End Select

        SetServiceKinds(officeTypeCode, serviceType)
        AddHandler icmb_ServiceType.SelectedIndexChanged, AddressOf icmb_ServiceType_SelectedIndexChanged
        ' The kind combo is enabled last because the nested call raised by ClearData disabled it.
        Me.icmb_ServiceKind.Enabled = True
    End Sub

    Private Sub icmb_ServiceKind_SelectedIndexChanged(ByVal sender As System.Object, _
                                                       ByVal e As System.EventArgs) _
                                                       Handles icmb_ServiceKind.SelectedIndexChanged

        ' The combo is set to -1 whenever the fields are cleared, and that change is ignored here.
        Dim newIndex As Integer = icmb_ServiceKind.SelectedIndex
        If newIndex < 0 Then
            Return
        End If

        ' SetServiceMode runs before the lists are refilled, so the enabled state of each field
        ' already matches the new kind.
        Dim serviceKind As ServiceKind = GetSelectedServiceKind()
        SetServiceMode(serviceKind)

        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim serviceKindInfos As IList = controller.GetServiceKinds(serviceKind.GetServiceKindCode(), serviceKind.GetServiceType())

        ' The default start month is the start month of the last record the controller returns for
        ' this kind and type, but never earlier than April 2012. Example: "200904" gives
        ' 2012-04-01, while "201504" becomes "20150401" and gives 2015-04-01. The Number value
        ' uses the yyyyMMddHHmmss form.
        Dim startMonth As String = CType(serviceKindInfos(serviceKindInfos.Count - 1), ServiceKind).GetStartMonth
        If startMonth.CompareTo("201204") < 0 Then
            Me.idt_StartNengetsu.Number = 20120401000000
        Else
            Me.idt_StartNengetsu.Value = DateUtil.ToDate(startMonth & "01")
        End If
        SetAreaTypes(serviceKind)
        SetTokuteiJigyousyo(serviceKind)
        SetSyogukaizen(serviceKind)
        ' When the kind changes after the base-cost dialog has built officeService, that service
        ' is marked as having no meal and residence cost.
        If Not officeService Is Nothing Then
            officeService.SetHasFoodResidentCost(False)
        End If
    End Sub

    Private Sub icmb_ServiceType_KeyDown(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.KeyEventArgs) _
                                         Handles icmb_ServiceType.KeyDown
        ' The Delete key on the type combo empties every entry field and returns to new-entry
        ' layout.
        If e.KeyCode = Keys.Delete Then
            ClearData()
            SetInsertMode()
        End If
    End Sub

    Private Sub icmb_ServiceKind_KeyDown(ByVal sender As System.Object, _
                                         ByVal e As System.Windows.Forms.KeyEventArgs) _
                                         Handles icmb_ServiceKind.KeyDown
        ' The Delete key on the kind combo reruns the type handler, which clears the fields but
        ' keeps the selected type and refills the kind list.
        If e.KeyCode = Keys.Delete Then
            icmb_ServiceType_SelectedIndexChanged(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Blocks the minus key so that a negative discount rate cannot be typed.
    ''' </summary>
    Private Sub inm_Waribiki_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Waribiki.KeyPress
        Dim typeChar As String = e.KeyChar.ToString()
        Select Case typeChar
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '
    '内部処理 
    '

    Private Sub SetOtherServiceTypes()
        ' Hides only the first item whose code is "3" and stops there. SetServiceTypes must have
        ' unhidden every item beforehand.
        icmb_ServiceType.Text = ""
        For i As Integer = 0 To icmb_ServiceType.Items.Count - 1
            Dim serviceType As CodeName = DirectCast(icmb_ServiceType.Items(i).SubItems(1).Value, CodeName)
            If serviceType.GetCode().Equals("3") Then
                icmb_ServiceType.Items(i).Visible = False
                Return
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hides every item with code "1" or "2", so only the remaining types can be chosen.
    ''' </summary>
    Private Sub SetCommunityServiceType()
        icmb_ServiceType.Text = ""
        For i As Integer = 0 To icmb_ServiceType.Items.Count - 1
            Dim serviceType As CodeName = CType(icmb_ServiceType.Items(i).SubItems(1).Value, CodeName)
            If serviceType.GetCode().Equals("1") OrElse _
                                            serviceType.GetCode().Equals("2") Then
                icmb_ServiceType.Items(i).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Selects the first item with code "4". If there is none, the selection stays as it is and the
    ''' Text is empty.
    ''' </summary>
    Private Sub SetEnterpriseServiceType()
        icmb_ServiceType.Text = ""
        For i As Integer = 0 To icmb_ServiceType.Items.Count - 1
            Dim serviceType As CodeName = DirectCast(icmb_ServiceType.Items(i).SubItems(1).Value, CodeName)
            If serviceType.GetCode().Equals("4") Then
                icmb_ServiceType.SelectedIndex = i
                Return
            End If
        Next
    End Sub

    Private Sub SetServiceTypes()
        icmb_ServiceType.Text = ""
        For i As Integer = 0 To icmb_ServiceType.Items.Count - 1
            icmb_ServiceType.Items(i).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Each item shows the type name, and its sub-item 1 holds the CodeName itself. Every later
    ''' lookup reads SubItems(1).Value back as a CodeName, so this layout must be kept.
    ''' </summary>
    Private Sub SetAllServiceTypes()
        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim serviceTypes As IList = controller.GetServiceKindTypes()

        ' サービス種類を設定する
        Dim id As Integer
        icmb_ServiceType.Items.Clear()
        icmb_ServiceType.SelectedIndex = -1
        For Each codeName As CodeName In serviceTypes
            id = icmb_ServiceType.Items.Add(codeName.GetName())
            icmb_ServiceType.Items(id).SubItems.Add(codeName)
        Next
    End Sub

    ''' <summary>
    ''' Returns Nothing when no kind is selected; otherwise it returns the ServiceKind stored in
    ''' sub-item 1 by SetServiceKinds.
    ''' </summary>
    Private Function GetSelectedServiceKind() As ServiceKind
        If icmb_ServiceKind.SelectedItem IsNot Nothing Then
            Return DirectCast(icmb_ServiceKind.SelectedItem.SubItems.Item(1).Value, ServiceKind)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' The office type code picks the controller query. The kinds are then filtered against the
    ''' office's existing services before they are shown.
    ''' </summary>
    Private Sub SetServiceKinds(ByVal officeTypeCode As String, ByVal serviceType As ServiceType)
        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim serviceKinds As IList = Nothing

        Select Case officeTypeCode
            Case "1"
                serviceKinds = controller.GetAssignationServiceKinds(serviceType)
            Case "2"
                serviceKinds = controller.GetBasisServiceKinds(serviceType)
            Case "3"
                serviceKinds = controller.GetSuitabilityServiceKinds(serviceType)
            Case "4"
                serviceKinds = controller.GetOtherServiceKinds(serviceType)
            Case "5"
                serviceKinds = controller.GetCommunityServiceKinds(serviceType)
            Case "6"
                serviceKinds = controller.GetEnterpriseServiceKinds(serviceType)
            Case Else
                serviceKinds = controller.GetServiceKinds(serviceType)
                ' Only the first kind of type Other is appended. It is added to the list returned
                ' by the controller. Type Other is 0, which ServiceKindMasterDAO gives a kind whose
                ' division code is none of 1-4.
                Dim otherServiceKinds As IList = controller.GetServiceKinds(CType(0, ServiceType))
                For Each otherServiceKind As ServiceKind In otherServiceKinds
                    serviceKinds.Add(otherServiceKind)
                    Exit For
                Next
        End Select

        Dim targetServiceKinds As IList = GetTargetServiceKinds(serviceType, serviceKinds)
        SetServiceKinds(targetServiceKinds)

    End Sub

    ''' <summary>
    ''' Removes kinds that cannot sit next to services the office already has. For Kaigo, kind 43 is
    ''' dropped if the office has 46. For Yobou, 46 is dropped if the office has 43, 73, 75 or 77.
    ''' For Community, 73, 75 and 77 are dropped if the office has 46. EnterpriseLimited copies
    ''' every kind. When no filter applies, the same list object is returned, and for type 0 or any
    ''' other value the result is an empty list.
    ''' </summary>
    Private Function GetTargetServiceKinds(ByVal serviceType As ServiceType, ByVal serviceKinds As IList) As IList
        Dim targetServiceKinds As IList = New ArrayList()
        Select Case serviceType
            Case ServiceType.Kaigo
                If currentOffice.HasOfficeService("46") Then
                    For Each serviceKind As ServiceKind In serviceKinds
                        If Not serviceKind.GetServiceKindCode().Equals("43") Then
                            targetServiceKinds.Add(serviceKind)
                        End If
                    Next
                Else
                    targetServiceKinds = serviceKinds
                End If

            Case ServiceType.Yobou
                If (currentOffice.HasOfficeService("43") OrElse _
                        currentOffice.HasOfficeService("73") OrElse _
                        currentOffice.HasOfficeService("75") OrElse _
                        currentOffice.HasOfficeService("77")) Then
                    For Each serviceKind As ServiceKind In serviceKinds
                        If Not serviceKind.GetServiceKindCode().Equals("46") Then
                            targetServiceKinds.Add(serviceKind)
                        End If
                    Next
                Else
                    targetServiceKinds = serviceKinds
                End If


            Case ServiceType.Community
                If currentOffice.HasOfficeService("46") Then
                    For Each serviceKind As ServiceKind In serviceKinds
                        If Not serviceKind.GetServiceKindCode().Equals("73") AndAlso _
                                Not serviceKind.GetServiceKindCode().Equals("75") AndAlso _
                                Not serviceKind.GetServiceKindCode().Equals("77") Then
                            targetServiceKinds.Add(serviceKind)
                        End If
                    Next
                Else
                    targetServiceKinds = serviceKinds
                End If

            Case ServiceType.EnterpriseLimited
                For Each serviceKind As ServiceKind In serviceKinds
                    targetServiceKinds.Add(serviceKind)
                Next
        End Select
        Return targetServiceKinds

    End Function


    ''' <summary>
    ''' Kind 59 is never offered. Each item reads "code：name", and sub-item 1 holds the ServiceKind
    ''' that GetSelectedServiceKind and SetOfficeServiceData read back.
    ''' </summary>
    Private Sub SetServiceKinds(ByVal serviceKinds As IList)
        Me.icmb_ServiceKind.Items.Clear()
        Me.icmb_ServiceKind.SelectedIndex = -1
        For i As Integer = 0 To serviceKinds.Count - 1
            Dim serviceKind As ServiceKind = DirectCast(serviceKinds.Item(i), ServiceKind)
            If serviceKind.GetServiceKindCode().Equals("59") Then
                Continue For
            End If
            Dim serviceKindName As String = serviceKind.GetServiceKindCode() & "：" & serviceKind.GetServiceKindName()
            Dim id As Integer = Me.icmb_ServiceKind.Items.Add(serviceKindName)
            Me.icmb_ServiceKind.Items.Item(id).SubItems.Add(serviceKind)
        Next
    End Sub

    ''' <summary>
    ''' Area code 6 is offered only when the kind allows the special area adder. Codes 6 and 7 are
    ''' added only for kinds that can have an office and whose code is in the listed set; for kind
    ''' AF the method returns at the first code 6 or 7, so no later area type is added at all. Codes
    ''' C and D are withheld from A1, A5 and AF. Every other code is always added. Example: kind 11
    ''' with an office gets code 7, while kind A1 does not get C or D.
    ''' </summary>
    Private Sub SetAreaTypes(ByVal serviceKind As ServiceKind)

        Me.icmb_ChiikiKubun.Items.Clear()
        Me.icmb_ChiikiKubun.SelectedIndex = -1

        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim areaTypeList As IList = controller.GetAreaTypes()

        For i As Integer = 0 To areaTypeList.Count - 1
            Dim areaType As CodeName = DirectCast(areaTypeList.Item(i), CodeName)
            ' Code 6 is dropped here when the adder is not allowed, so only allowed code 6 reaches
            ' the check below.
            If areaType.GetCode().Equals("6") AndAlso Not serviceKind.CanSetSpecialAreaAdder() Then
                Continue For
            End If
            If areaType.GetCode().Equals("7") OrElse _
                        areaType.GetCode().Equals("6") Then
                If serviceKind.CanHaveOffice() Then
                    Select Case serviceKind.GetServiceKindCode()
                        Case "11", "12", "13", "17", "43", "61", "62", "63", "67", "76", "A1", "A5"
                            Dim id As Integer = Me.icmb_ChiikiKubun.Items.Add(areaType.GetName())
                            Me.icmb_ChiikiKubun.Items.Item(id).SubItems.Add(areaType.GetCode())
                        Case "AF"
                            Return
                    End Select
                End If
            ElseIf areaType.GetCode().Equals("C") OrElse _
                  areaType.GetCode().Equals("D") Then
                If serviceKind.GetServiceKindCode().Equals("A1") Then
                    Continue For
                ElseIf serviceKind.GetServiceKindCode.Equals("A5") Then
                    Continue For
                ElseIf serviceKind.GetServiceKindCode.Equals("AF") Then
                    Continue For
                Else
                    Dim id As Integer = Me.icmb_ChiikiKubun.Items.Add(areaType.GetName())
                    Me.icmb_ChiikiKubun.Items.Item(id).SubItems.Add(areaType.GetCode())
                End If
            Else
                Dim id As Integer = Me.icmb_ChiikiKubun.Items.Add(areaType.GetName())
                Me.icmb_ChiikiKubun.Items.Item(id).SubItems.Add(areaType.GetCode())
            End If
        Next
    End Sub

    ''' <summary>
    ''' Either every specific-office code is added or none: the list stays empty when the kind does
    ''' not allow the special area adder. The test does not depend on the item.
    ''' </summary>
    Private Sub SetTokuteiJigyousyo(ByVal serviceKind As ServiceKind)
        Me.icmb_TokuteiJigyousyo.Items.Clear()
        Me.icmb_TokuteiJigyousyo.SelectedIndex = -1

        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim tokuteiJigyousyoList As IList = controller.GetTokuteiCode()

        For i As Integer = 0 To tokuteiJigyousyoList.Count - 1
            Dim tokutei As CodeName = DirectCast(tokuteiJigyousyoList.Item(i), CodeName)
            If Not serviceKind.CanSetSpecialAreaAdder() Then
                Continue For
            End If
            Dim id As Integer = Me.icmb_TokuteiJigyousyo.Items.Add(tokutei.GetName())
            Me.icmb_TokuteiJigyousyo.Items.Item(id).SubItems.Add(tokutei.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' Every treatment-improvement code is offered, whatever the kind. The kind only decides
    ''' whether the combo is enabled, in SetServiceMode.
    ''' </summary>
    Private Sub SetSyogukaizen(ByVal serviceKind As ServiceKind)
        Me.icmb_Syogukaizen.Items.Clear()
        Me.icmb_Syogukaizen.SelectedIndex = -1

        Dim controller As OfficeLedgerDataController = New OfficeLedgerDataController()
        Dim syogukaizenList As IList = controller.GetSyogukaizenCode()

        For i As Integer = 0 To syogukaizenList.Count - 1
            Dim syogukaizen As CodeName = DirectCast(syogukaizenList.Item(i), CodeName)
            Dim id As Integer = Me.icmb_Syogukaizen.Items.Add(syogukaizen.GetName())
            Me.icmb_Syogukaizen.Items.Item(id).SubItems.Add(syogukaizen.GetCode())
        Next
    End Sub

    ''' <summary>
    ''' Only the latest entry of a kind can be changed. For that row the fields open, but type and
    ''' kind are locked so the entry keeps its identity, and delete is off while editing. Older rows
    ''' switch to Reference: the entry group and the down button are disabled, so the row cannot be
    ''' saved again.
    ''' </summary>
    Private Sub SetUpdateMode()
        Dim rowIndex As Integer = Me.spr_ServiceList_Sheet1.ActiveRowIndex
        If IsRecentService(rowIndex) Then
            state = EdittingState.Editting
            grp_Touroku.Enabled = True
            btn_Down.Enabled = True
            icmb_ServiceType.Enabled = False
            icmb_ServiceKind.Enabled = False
            btn_Delete.Enabled = False
        Else
            state = EdittingState.Reference
            grp_Touroku.Enabled = False
            btn_Down.Enabled = False
        End If
    End Sub

    Private Sub SetServiceMode(ByVal serviceKind As ServiceKind)
        ' A discount kind starts at 0 percent. Any other kind has its value cleared, so IsEditting
        ' and AssembleOfficeService see no discount.
        If serviceKind.CanInputDiscount() Then
            Me.lbl_Waribikiritsu.Enabled = True
            Me.inm_Waribiki.Enabled = True
            Me.inm_Waribiki.Value = 0
        Else
            Me.lbl_Waribikiritsu.Enabled = False
            Me.inm_Waribiki.Enabled = False
            Me.inm_Waribiki.Value = Nothing
        End If

        ' The area combo and the area list button are used only for kinds whose area unit price
        ' type is "1". CheckData and AssembleOfficeService apply the same test.
        If serviceKind.GetAreaUnitPriceType().Equals("1") Then
            Me.lbl_ChiikiKubun.Enabled = True
            Me.icmb_ChiikiKubun.Enabled = True
            Me.btn_ChiikiList.Enabled = True
        Else
            Me.lbl_ChiikiKubun.Enabled = False
            Me.icmb_ChiikiKubun.Enabled = False
            Me.btn_ChiikiList.Enabled = False
        End If

        ' The social-welfare choice is always reset to "none". The group is then enabled only for
        ' kinds that allow the reduction.
        Me.rdo_SyahukuNasi.Checked = True
        If serviceKind.IsSocialWelfareReduction() Then
            Me.lbl_Syahuku.Enabled = True
            Me.grp_SyahukuKeigen.Enabled = True
        Else
            Me.lbl_Syahuku.Enabled = False
            Me.grp_SyahukuKeigen.Enabled = False
        End If

        If serviceKind.IsTokuteiJigyousyo() Then
            Me.lbl_TokuteiJigyousyo.Enabled = True
            Me.icmb_TokuteiJigyousyo.Enabled = True
        Else
            Me.lbl_TokuteiJigyousyo.Enabled = False
            Me.icmb_TokuteiJigyousyo.Enabled = False
        End If

        If serviceKind.IsSyogukaizen() Then
            Me.lbl_Syogukaizen.Enabled = True
            Me.icmb_Syogukaizen.Enabled = True
        Else
            Me.lbl_Syogukaizen.Enabled = False
            Me.icmb_Syogukaizen.Enabled = False
        End If

        ' The base-cost button is offered only for kinds that carry meal and residence costs.
        ' AssembleOfficeService applies the same test before it sets any cost.
        If serviceKind.CanSetFoodResidentCost() Then
            Me.btn_Kijyunhoyiogaku.Enabled = True
        Else
            Me.btn_Kijyunhoyiogaku.Enabled = False
        End If

    End Sub

    Private Sub SetOfficeServiceListData(ByVal officeServices As IList)
        ' Setting RowCount to 0 before the new count drops the old cell values, so rows left over
        ' from an earlier, longer list do not survive.
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_ServiceList_Sheet1.Models.Data
        model.RowCount = 0
        model.RowCount = officeServices.Count
        Me.btn_CareManager.Enabled = False
        Dim serviceKindCodeList As New ArrayList
        For i As Integer = 0 To officeServices.Count - 1
            Dim serviceInfo As OfficeService = CType(officeServices.Item(i), OfficeService)
            ' Columns 0 to 4 hold the kind code, type name, kind name and the start and end months
            ' in Japanese month form. SelectServiceInfoRow converts column 3 back to compare
            ' months.
            model.SetValue(i, 0, serviceInfo.GetServiceKindCode)
            model.SetValue(i, 1, GetServiceTypeName(serviceInfo.GetServiceKind.GetServiceType))
            model.SetValue(i, 2, serviceInfo.GetServiceKindName)
            model.SetValue(i, 3, DateUtil.ToJapaneseMonth((serviceInfo.GetStartMonth)))
            model.SetValue(i, 4, DateUtil.ToJapaneseMonth((serviceInfo.GetEndMonth)))
            Dim serviceKind As ServiceKind = serviceInfo.GetServiceKind
            If serviceKind.CanInputDiscount Then
                ' The rate is stored as a whole percent, so 15 becomes 0.15 and is shown as "15%".
                ' Kinds without a discount show a dash.
                model.SetValue(i, 5, CStr(Format(serviceInfo.GetDiscountRate / 100, "##0%")))
            Else
                model.SetValue(i, 5, "－")
            End If
            ' Column 6 holds the OfficeService itself. GetSelectedOfficeService and HasSameService
            ' read it from there.
            model.SetValue(i, 6, serviceInfo)
            ' The care manager button is enabled as soon as any row has one of the care-manager
            ' kinds. It stays disabled when the list is empty.
            If serviceKind.GetServiceKindCode.Equals("43") OrElse _
                    serviceKind.GetServiceKindCode.Equals("46") OrElse _
                    serviceKind.GetServiceKindCode.Equals("73") OrElse _
                    serviceKind.GetServiceKindCode.Equals("75") OrElse _
                    serviceKind.GetServiceKindCode.Equals("77") OrElse _
                    serviceKind.GetServiceKindCode.Equals("AF") Then
                Me.btn_CareManager.Enabled = True
            End If
            If Not serviceKindCodeList.Contains(serviceKind.GetServiceKindCode) Then
                serviceKindCodeList.Add(serviceKind.GetServiceKindCode)
            End If
        Next

        ' The "no care manager needed" label appears only when AF is present and none of 43, 46,
        ' 73, 75 or 77 is.
        If Not serviceKindCodeList.Contains("43") AndAlso _
                Not serviceKindCodeList.Contains("46") AndAlso _
                Not serviceKindCodeList.Contains("73") AndAlso _
                Not serviceKindCodeList.Contains("75") AndAlso _
                Not serviceKindCodeList.Contains("77") AndAlso _
                serviceKindCodeList.Contains("AF") Then
            Me.lbl_CareManager.Text = "ケアマネジャーの設定は不要です"
            Me.lbl_CareManager.Enabled = True
        Else
            Me.lbl_CareManager.Text = ""
            Me.lbl_CareManager.Enabled = False
        End If

        ' When rows exist, the first row becomes active and up and delete are enabled.
        ' SelectServiceInfoRow may then turn delete off again if that row is not the latest of its
        ' kind.
        If model.RowCount > 0 Then
            SelectServiceInfoRow(0)
            Me.btn_Up.Enabled = True
            Me.btn_Delete.Enabled = True
        Else
            Me.btn_Up.Enabled = False
            Me.btn_Delete.Enabled = False
        End If


    End Sub

    ''' <summary>
    ''' Gives the short name shown in column 1 for each type. Type 0 and any other value give an
    ''' empty name.
    ''' </summary>
    Private Function GetServiceTypeName(ByVal serviceType As ServiceType) As String

        Select Case serviceType
            Case ServiceType.Kaigo
                Return "介護"
            Case ServiceType.Yobou
                Return "予防"
            Case ServiceType.Community
                Return "地域"
            Case ServiceType.EnterpriseLimited
                Return "総合"
            Case Else
                Return ""
        End Select


    End Function

    ''' <summary>
    ''' A deep copy is loaded, so changing the fields never alters the object held in the sheet or
    ''' the office.
    ''' </summary>
    Private Sub SetOfficeServiceData()
        Dim officeService As OfficeService = GetSelectedOfficeService()
        Dim selectedServiceKindCode As String = officeService.GetServiceKindCode()
        Dim newOfficeService As OfficeService = officeService.DeepCopy
        SetOfficeServiceData(newOfficeService)
    End Sub

    ''' <summary>
    ''' The order of steps matters. Selecting the type raises the type handler, which clears the
    ''' fields and fills the kind list. Selecting the kind then raises the kind handler, which
    ''' enables fields, fills the area, specific-office and treatment-improvement lists and sets a
    ''' default start month. Only after that are the stored values written over those defaults.
    ''' </summary>
    Private Sub SetOfficeServiceData(ByVal officeService As OfficeService)

        Dim serviceKind As ServiceKind = officeService.GetServiceKind()
        Dim serviceKindCode As String
        Dim serviceType As ServiceType = serviceKind.GetServiceType()
        If serviceType = ServiceType.EnterpriseLimited Then
            serviceType = "4"
        End If
        ' Type 0 is shown under the Kaigo item. The loop then selects every item whose code equals
        ' the type's string form, so the last match is the one left selected.
        If serviceType = CType(0, ServiceType) Then
            serviceType = ServiceType.Kaigo
        End If
        For i As Integer = 0 To icmb_ServiceType.Items.Count - 1
            Dim codeName As CodeName = DirectCast(icmb_ServiceType.Items(i).SubItems(1).Value, CodeName)

            If CStr(serviceType).Equals(codeName.GetCode) Then
                icmb_ServiceType.SelectedIndex = i
            End If
        Next
        serviceKindCode = serviceKind.GetServiceKindCode()
        For i As Integer = 0 To icmb_ServiceKind.Items.Count - 1
            Dim otherServiceKind As ServiceKind = DirectCast(icmb_ServiceKind.Items(i).SubItems(1).Value, ServiceKind)
            If serviceKindCode.Equals(otherServiceKind.GetServiceKindCode()) Then
                icmb_ServiceKind.SelectedIndex = i
            End If
        Next

        ' The start month is written after the kind is selected because the kind handler has
        ' already filled in a default month.
        Me.idt_StartNengetsu.Text = DateUtil.ToJapaneseMonth(officeService.GetStartMonth())

        If serviceKind.CanInputDiscount Then
            Me.inm_Waribiki.Value = officeService.GetDiscountRate()
        Else
            Me.inm_Waribiki.Value = Nothing
        End If

        ' AssembleOfficeService stores area choice "7" as area type "5" with area and scale status
        ' "2". A service stored that way selects position 9 here instead of searching by code. A
        ' special adder of "1" selects position 8. Every other service is matched by its area
        ' code, and if nothing matches the selection stays cleared.
        If officeService.GetSpecialAdder().Equals("1") Then
            icmb_ChiikiKubun.SelectedIndex = 8
        ElseIf officeService.GetAreaStatus().Equals("2") AndAlso officeService.GetScaleStatus().Equals("2") Then
            icmb_ChiikiKubun.SelectedIndex = 9
        Else
            For i As Integer = 0 To Me.icmb_ChiikiKubun.Items.Count - 1
                If DirectCast(Me.icmb_ChiikiKubun.Items(i).SubItems(1).Value, String).Equals(officeService.GetAreaType()) Then
                    Me.icmb_ChiikiKubun.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

        ' Selects the stored specific-office code, if the list holds it. The list is empty when
        ' the kind does not allow the adder, and then nothing is selected.
        For i As Integer = 0 To Me.icmb_TokuteiJigyousyo.Items.Count - 1
            If DirectCast(Me.icmb_TokuteiJigyousyo.Items(i).SubItems(1).Value, String).Equals(officeService.GetTokuteiJigyousyo()) Then
                Me.icmb_TokuteiJigyousyo.SelectedIndex = i
                Exit For
            End If
        Next
        For i As Integer = 0 To Me.icmb_Syogukaizen.Items.Count - 1
            If DirectCast(Me.icmb_Syogukaizen.Items(i).SubItems(1).Value, String).Equals(officeService.GetSyogukaizen()) Then
                Me.icmb_Syogukaizen.SelectedIndex = i
                Exit For
            End If
        Next

        ' Sets the "with reduction" radio from the stored service. SetServiceMode had reset the
        ' choice to "none" when the kind was selected.
        Me.rdo_SyahukuAri.Checked = officeService.IsSocialWelfareReduction()

    End Sub

    ''' <summary>
    ''' Copies the five costs from the service's stored cost object into foodResidentBaseCost. Kinds
    ''' without meal and residence cost get zeros instead.
    ''' </summary>
    Private Sub SetSyokuhiKyojuhiRealData(ByVal officeService As OfficeService)
        Dim serviceKind As ServiceKind = officeService.GetServiceKind()
        Dim syokuhiKyojuhi As OfficeServiceFoodResidentBaseCost

        If serviceKind.CanSetFoodResidentCost() Then
            syokuhiKyojuhi = officeService.GetFoodResidentCost()

            foodResidentBaseCost.SetFoodCost(syokuhiKyojuhi.GetFoodCost())
            foodResidentBaseCost.SetUnitPrivateRoomCost(syokuhiKyojuhi.GetUnitPrivateRoomCost())
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(syokuhiKyojuhi.GetUnitSemiPrivateRoomCost())
            foodResidentBaseCost.SetPrivateRoomCost(syokuhiKyojuhi.GetPrivateRoomCost())
            foodResidentBaseCost.SetLargeRoomCost(syokuhiKyojuhi.GetLargeRoomCost())

        Else
            foodResidentBaseCost.SetFoodCost(0)
            foodResidentBaseCost.SetUnitPrivateRoomCost(0)
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(0)
            foodResidentBaseCost.SetPrivateRoomCost(0)
            foodResidentBaseCost.SetLargeRoomCost(0)
        End If
    End Sub

    ''' <summary>
    ''' Same filling as SetSyokuhiKyojuhiRealData, but the values come from the master base cost for
    ''' the kind, looked up through GetFoodResidentBaseCost.
    ''' </summary>
    Private Sub SetSyokuhiKyojuhiRealDefaultData(ByVal serviceKind As ServiceKind)
        If serviceKind.CanSetFoodResidentCost() Then
            Dim controller As New OfficeLedgerDataController
            Dim syokuhiKyojuhi As OfficeServiceFoodResidentBaseCost = GetFoodResidentBaseCost(serviceKind.GetServiceKindCode())

            foodResidentBaseCost.SetFoodCost(syokuhiKyojuhi.GetFoodCost())
            foodResidentBaseCost.SetUnitPrivateRoomCost(syokuhiKyojuhi.GetUnitPrivateRoomCost())
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(syokuhiKyojuhi.GetUnitSemiPrivateRoomCost())
            foodResidentBaseCost.SetPrivateRoomCost(syokuhiKyojuhi.GetPrivateRoomCost())
            foodResidentBaseCost.SetLargeRoomCost(syokuhiKyojuhi.GetLargeRoomCost())

        Else
            foodResidentBaseCost.SetFoodCost(0)
            foodResidentBaseCost.SetUnitPrivateRoomCost(0)
            foodResidentBaseCost.SetUnitSemiPrivateRoomCost(0)
            foodResidentBaseCost.SetPrivateRoomCost(0)
            foodResidentBaseCost.SetLargeRoomCost(0)
        End If
    End Sub


    ''' <summary>
    ''' Reads the type from the selected type item, so a type must be selected. Type codes 1 to 4
    ''' each pass the same fixed area number to the controller; any other code passes the initial
    ''' value.
    ''' </summary>
    Private Function GetFoodResidentBaseCost(ByVal serviceKindCode As String) As OfficeServiceFoodResidentBaseCost

        Dim serviceType As CodeName = DirectCast(icmb_ServiceType.SelectedItem.SubItems(1).Value, CodeName)
        Dim AreaNumber As String = ""
        Select Case serviceType.GetCode()
            Case "1"
                AreaNumber = "99999999"
            Case "2"
                AreaNumber = "99999999"
            Case "3"
                AreaNumber = "99999999"
            Case "4"
                AreaNumber = "99999999"

        End Select

        Dim controller As New OfficeLedgerDataController
        Dim syokuhiKyojuhi As OfficeServiceFoodResidentBaseCost = controller.GetFoodResidentBaseCost(serviceKindCode, AreaNumber)
        Return syokuhiKyojuhi
    End Function

    ''' <summary>
    ''' Makes the row active and selects its first six columns (count 6 from column 0). Delete is
    ''' enabled only when IsRecentService accepts the row.
    ''' </summary>
    Private Sub SelectServiceInfoRow(ByVal rowIndex As Integer)
        With Me.spr_ServiceList_Sheet1
            .ClearSelection()
            .ActiveRowIndex = rowIndex
            .AddSelection(rowIndex, 0, 1, 6)
        End With
        If Not IsRecentService(rowIndex) Then
            Me.btn_Delete.Enabled = False
        Else
            Me.btn_Delete.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Finds the row whose kind code and start month equal the given service. Column 3 is converted
    ''' back from Japanese form to compare with the stored month. If no row matches, the first row
    ''' is selected and delete is enabled.
    ''' </summary>
    Private Sub SelectServiceInfoRow(ByVal officeService As OfficeService)
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = Me.spr_ServiceList_Sheet1.Models.Data
        For i As Integer = 0 To model.RowCount - 1
            Dim model_serviceKindCode As String = model.GetValue(i, 0).ToString
            Dim model_startMonth As String = DateUtil.ToDominicalMonth(model.GetValue(i, 3).ToString)
            If model_serviceKindCode.Equals(officeService.GetServiceKindCode()) _
                    AndAlso _
                    model_startMonth.Equals(officeService.GetStartMonth()) Then
                SelectServiceInfoRow(i)
                Return
            End If
        Next
        SelectServiceInfoRow(0)
        Me.btn_Delete.Enabled = True

    End Sub


    ''' <summary>
    ''' Returns the object stored in column 6 of the active row, not a copy, so changes to it reach
    ''' the list the office holds.
    ''' </summary>
    Private Function GetSelectedOfficeService() As OfficeService
        Dim index As Integer = Me.spr_ServiceList_Sheet1.ActiveRowIndex
        Return DirectCast(Me.spr_ServiceList_Sheet1.Cells.Get(index, 6).Value, OfficeService)
    End Function

    ''' <summary>
    ''' A service counts as the same when type, kind code and start month all match a row. The down
    ''' button then asks whether to overwrite instead of adding a second row.
    ''' </summary>
    Private Function HasSameService(ByVal officeService As OfficeService) As Boolean
        For i As Integer = 0 To Me.spr_ServiceList_Sheet1.RowCount - 1
            Dim existOfficeService As OfficeService = DirectCast(Me.spr_ServiceList_Sheet1.Cells.Item(i, 6).Value, OfficeService)

            Dim existServiceType As ServiceType = existOfficeService.GetServiceKind.GetServiceType()
            Dim existServiceKindCode As String = existOfficeService.GetServiceKindCode()
            Dim existStartMonth As String = existOfficeService.GetStartMonth()

            If existServiceType = officeService.GetServiceKind.GetServiceType AndAlso _
                    existServiceKindCode.Equals(officeService.GetServiceKindCode()) AndAlso _
                    existStartMonth.Equals(officeService.GetStartMonth()) Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Row 0, or any index below it, always counts as latest. Another row counts as latest unless
    ''' the row above has the same kind code and type, so only the first row of a run of one kind is
    ''' latest. Example: rows 11 (201804), 11 (201504), 12 (201504) give True, False, True.
    ''' </summary>
    Private Function IsRecentService(ByVal index As Integer) As Boolean
        If index <= 0 Then
            Return True
        End If
        Dim serviceKind As ServiceKind
        Dim officeServices As IList = currentOffice.GetOfficeServices
        Dim close_OfficeService As OfficeService = officeServices(index)
        Dim before_OfficeService As OfficeService = officeServices(index - 1)
        serviceKind = close_OfficeService.GetServiceKind
        Dim old_ServiceKind As ServiceKind = before_OfficeService.GetServiceKind

        If serviceKind.GetServiceKindCode().Equals(old_ServiceKind.GetServiceKindCode()) AndAlso _
            serviceKind.GetServiceType() = old_ServiceKind.GetServiceType Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Checks run in a fixed order and each one throws InvalidDataException at the first failure:
    ''' required type, kind and month; the month against the kind's range; no other entry of the
    ''' same kind starting later; discount from 0 to 99 (N008); then area, specific-office and
    ''' treatment-improvement choices when the kind needs them.
    ''' </summary>
    Private Sub CheckData()

        '基本項目エラークリア
        SetAllControlBackColor(Color.White)

        UIDataValidator.CheckRequire(icmb_ServiceType)
        UIDataValidator.CheckRequire(icmb_ServiceKind)
        UIDataValidator.CheckRequire(idt_StartNengetsu)

        ' The require checks above have already passed, so a kind is selected at this point.
        Dim serviceKind As ServiceKind = GetSelectedServiceKind()

        '適用開始年月のチェック
        Dim controller As New OfficeLedgerDataController
        Dim serviceKindInfos As IList = controller.GetServiceKinds(serviceKind.GetServiceKindCode(), serviceKind.GetServiceType())

        Dim startMonth As String = CType(serviceKindInfos(serviceKindInfos.Count - 1), ServiceKind).GetStartMonth
        ' The earliest allowed start is the first day of the start month of the last record the
        ' controller returns for this kind.
        UIDataValidator.CheckStartRange(idt_StartNengetsu, startMonth & "01")
        Dim newMonth As String = DateUtil.ToDominicalMonth(idt_StartNengetsu.Text)
        ' A start month after the kind's end month is rejected. The yyyymm strings compare in time
        ' order.
        If newMonth.CompareTo(serviceKind.GetEndMonth()) > 0 Then
            idt_StartNengetsu.BackColor = Color.Pink
            Throw New InvalidDataException("N002", idt_StartNengetsu)
        End If

        '同サービス登録済みチェック
        Dim serviceType As ServiceType = serviceKind.GetServiceType()
        Dim serviceKindCode As String = serviceKind.GetServiceKindCode()
        For Each officeService As OfficeService In currentOffice.GetOfficeServices
            Dim sk As ServiceKind = officeService.GetServiceKind()
            Dim serviceType2 As ServiceType = sk.GetServiceType
            Dim serviceKindCode2 As String = sk.GetServiceKindCode
            ' An existing entry of the same kind and type that starts later blocks the new one.
            ' Example: an existing 11 starting "201804" rejects a new start of "201504". Equal
            ' months pass here, and the down button then handles them as an overwrite through
            ' HasSameService.
            If serviceKindCode.Equals(serviceKindCode2) AndAlso _
                    serviceType = serviceType2 AndAlso _
                    officeService.GetStartMonth().CompareTo(newMonth) > 0 Then
                idt_StartNengetsu.BackColor = Color.Pink
                Throw New InvalidDataException("N002", idt_StartNengetsu)
            End If
        Next

        If serviceKind.CanInputDiscount Then
            UIDataValidator.CheckRange(inm_Waribiki, 0, 99, "N008")
        End If
        '地域区分の存在チェック
        If serviceKind.GetAreaUnitPriceType() = "1" Then
            UIDataValidator.CheckRequire(icmb_ChiikiKubun)
        End If
        '特定事業所の存在チェック
        If serviceKind.IsTokuteiJigyousyo() Then
            UIDataValidator.CheckRequire(icmb_TokuteiJigyousyo)
        End If

        '処遇改善の存在
        If serviceKind.IsSyogukaizen Then
            UIDataValidator.CheckRequire(icmb_Syogukaizen)
        End If

    End Sub

    Private Function AssembleOfficeService() As OfficeService
        ' Assumes a kind is selected, which CheckData has already required.
        Dim serviceKind As ServiceKind = DirectCast(icmb_ServiceKind.SelectedItem.SubItems.Item(1).Value, ServiceKind)
        Dim serviceKindCode As String = serviceKind.GetServiceKindCode()
        Dim startMonth As String = DateUtil.ToDominicalMonth(idt_StartNengetsu.Text)

        Dim serviceInfo As OfficeService = New OfficeService(GetSelectedServiceType(), serviceKind.GetServiceKindCode, startMonth)
        serviceInfo.SetEndMonth(serviceKind.GetEndMonth())

        ' An empty discount field becomes Nothing, and a Short holds that as 0.
        Dim waribiki As Short = IIf(inm_Waribiki.Text = "", Nothing, inm_Waribiki.Value)
        serviceInfo.SetDiscountRate(waribiki)

        ' Area fields are set only for kinds whose area unit price type is "1". Choice "7" is
        ' stored as area type "5" with both statuses "2", which SetOfficeServiceData maps back.
        ' Any other choice stores its code with both statuses "0".
        If serviceKind.GetAreaUnitPriceType() = "1" Then
            If CStr(Me.icmb_ChiikiKubun.SelectedItem.SubItems(1).Value).Equals("7") Then
                serviceInfo.SetAreaType("5")
                serviceInfo.SetAreaStatus("2")
                serviceInfo.SetScaleStatus("2")
            Else
                serviceInfo.SetAreaType(CStr(Me.icmb_ChiikiKubun.SelectedItem.SubItems(1).Value))
                serviceInfo.SetAreaStatus("0")
                serviceInfo.SetScaleStatus("0")
            End If
        End If

        ' Optional codes are copied only when an item is chosen; otherwise the new service keeps
        ' its own default.
        If Not Me.icmb_TokuteiJigyousyo.SelectedItem Is Nothing Then
            serviceInfo.SetTokuteiJigyousyo(CStr(Me.icmb_TokuteiJigyousyo.SelectedItem.SubItems(1).Value))
        End If

        If Not Me.icmb_Syogukaizen.SelectedItem Is Nothing Then
            serviceInfo.SetSyogukaizen(CStr(Me.icmb_Syogukaizen.SelectedItem.SubItems(1).Value))
        End If

        serviceInfo.SetSocialWelfareReduction(Me.rdo_SyahukuAri.Checked)

        ' A new cost object is made for each assembly, so services added earlier keep their own
        ' values.
        If serviceKind.CanSetFoodResidentCost() Then
            foodResidentBaseCost = New OfficeServiceFoodResidentBaseCost
            ' When the flag is true, meal and residence costs come from the stored costs of the
            ' service being edited, or else from the master defaults. It is
            ' false only after the base-cost dialog, and then the values come from the
            ' officeService field.
            If officeKijyunhiyougakuFlag Then
                If state.Equals(EdittingState.Editting) AndAlso _
                        GetSelectedOfficeService().GetFoodResidentCost() IsNot Nothing Then
                    SetSyokuhiKyojuhiRealData(GetSelectedOfficeService())
                Else
                    SetSyokuhiKyojuhiRealDefaultData(serviceKind)
                End If
            Else
                SetSyokuhiKyojuhiRealData(officeService)
            End If
            serviceInfo.SetFoodResidentCost(foodResidentBaseCost)

        End If
        ' Reset here so that the dialog's values are used for one assembly only; the next entry
        ' works out its costs again.
        officeKijyunhiyougakuFlag = True
        Return serviceInfo
    End Function

    ''' <summary>
    ''' Turns the selected type's code into the ServiceType enum. No selection, or an unknown code,
    ''' gives enum value 0.
    ''' </summary>
    Private Function GetSelectedServiceType() As ServiceType
        If Me.icmb_ServiceType.SelectedItem Is Nothing Then
            Return CType(0, ServiceType)
        End If
        Dim serviceTypeCode As String = DirectCast(Me.icmb_ServiceType.SelectedItem.SubItems.Item(1).Value, CodeName).GetCode
        Select Case serviceTypeCode
            Case "1"
                Return ServiceType.Kaigo
            Case "2"
                Return ServiceType.Yobou
            Case "3"
                Return ServiceType.Community
            Case "4"
                Return ServiceType.EnterpriseLimited
            Case Else
                Return CType(0, ServiceType)
        End Select
    End Function

    ''' <summary>
    ''' White clears the pink that failed checks leave on these controls; pink is only ever set on a
    ''' failing control.
    ''' </summary>
    Private Sub SetAllControlBackColor(ByVal color As Color)
        Me.icmb_ServiceType.BackColor = color
        Me.icmb_ServiceKind.BackColor = color
        Me.idt_StartNengetsu.BackColor = color
        Me.inm_Waribiki.BackColor = color
        Me.icmb_ChiikiKubun.BackColor = color
        Me.icmb_TokuteiJigyousyo.BackColor = color
        Me.icmb_Syogukaizen.BackColor = color
    End Sub

    ''' <summary>
    ''' The type selection is kept for office type "6" because that type is fixed. Each reset to -1
    ''' raises that combo's change handler, and those handlers treat -1 as "nothing chosen".
    ''' </summary>
    Friend Sub ClearData()
        SetAllControlBackColor(Color.White)
        If Not officeTypeCode.Equals("6") Then
            Me.icmb_ServiceType.SelectedIndex = -1
        End If

        Me.idt_StartNengetsu.Value = Nothing
        Me.icmb_ServiceKind.SelectedIndex = -1
        Me.icmb_ChiikiKubun.SelectedIndex = -1
        Me.icmb_TokuteiJigyousyo.SelectedIndex = -1
        Me.icmb_Syogukaizen.SelectedIndex = -1
        Me.inm_Waribiki.Value = Nothing
        Me.rdo_SyahukuNasi.Checked = True
        SetAllControlBackColor(Color.White)
    End Sub

    ''' <summary>
    ''' Removes every row at once; nothing is removed when the sheet is already empty.
    ''' </summary>
    Private Sub ClearSpreadData()
        If Me.spr_ServiceList_Sheet1.RowCount > 0 Then
            Me.spr_ServiceList_Sheet1.RemoveRows(0, Me.spr_ServiceList_Sheet1.RowCount)
        End If
    End Sub

    ''' <summary>
    '''  事業所番号を設定する
    ''' </summary>
    ''' <param name="officeNo">事業所番号</param>
    Friend Sub SetOfficeNo(ByVal officeNo As String)

        Me.officeNo = officeNo

    End Sub

    Private Sub btn_ChiikiList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_ChiikiList.Click
        Dim objProcess As Process
        ' Opens the area notice page shipped in the HTML directory in Internet Explorer. When
        ' officeNo is not blank, its first two characters become the page anchor, so a non-blank
        ' officeNo must be at least two characters long or Substring throws.
        Dim strFilePath As String = ApplicationInfo.GetInstance.GetHtmlDirectory & "Notice\" & "AreaNotice.html"
        If Not officeNo.Trim.Equals("") Then
            strFilePath = strFilePath & "#" & officeNo.Substring(0, 2)
        End If

        ' オブジェクトを生成します
        objProcess = New Process

        ' 実行するファイルのパスを指定します。
        objProcess.StartInfo.FileName = "iexplore.exe"
        ' 実行するプロセスに渡すパラメータを指定します。
        objProcess.StartInfo.Arguments = strFilePath
        objProcess.StartInfo.Verb = "open"
        ' 実行するプロセスを開く際の画面の表示を指定します。(通常)
        objProcess.StartInfo.WindowStyle = ProcessWindowStyle.Normal

        Try
            ' プロセスを開始します
            objProcess.Start()
        Finally
            ' Dispose only releases this Process object; the browser window that was started stays
            ' open.
            objProcess.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Opens the base-cost dialog for the entry in the fields. A type and a kind must be selected,
    ''' because both are read without a Nothing check.
    ''' </summary>
    Private Sub btn_Kijyunhoyiogaku_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Kijyunhoyiogaku.Click


        If officeKijyunhiyougakuForm Is Nothing Then
            officeKijyunhiyougakuForm = New OfficeKijyunhiyougakuForm()
        End If
        Dim newFlg As Boolean = False
        Dim serviceKind As ServiceKind
        Dim serviceType As CodeName = DirectCast(Me.icmb_ServiceType.SelectedItem.SubItems(1).Value, CodeName)
        Dim startMonth As String = DateUtil.ToDominicalMonth(idt_StartNengetsu.Text)

        ' In Normal state a new OfficeService is built from the chosen type, kind and start month
        ' only when none exists yet. Otherwise the selected row's own service and its kind are
        ' passed, and newFlg tells the dialog which case it has.
        If state.Equals(EdittingState.Normal) Then
            serviceKind = DirectCast(Me.icmb_ServiceKind.SelectedItem.SubItems.Item(1).Value, ServiceKind)
            newFlg = True
            ' For a new entry the officeService field is created once per entry and reused by
            ' later dialog openings.
            If officeService Is Nothing Then
                officeService = New OfficeService(GetSelectedServiceType(), serviceKind.GetServiceKindCode, startMonth)
            End If
        Else
            officeService = GetSelectedOfficeService()
            serviceKind = officeService.GetServiceKind
            newFlg = False
        End If

        officeKijyunhiyougakuForm.ShowDialog(Me, officeService, serviceKind, serviceType, newFlg)

        ' Tells the next AssembleOfficeService to take its meal and residence costs from
        ' officeService, which the dialog was given, instead of working them out again.
        officeKijyunhiyougakuFlag = False

    End Sub
    ''' <summary>
    ''' Edit modes of the entry fields. SetInsertMode sets Normal, and SetUpdateMode sets Editting
    ''' or Reference depending on whether the active row is the latest of its kind.
    ''' </summary>
    Private Enum EdittingState
        Normal
        Editting
        Reference
    End Enum


End Class
End Namespace
