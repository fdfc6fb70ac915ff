' Drives the edit modes and buttons of the office service panel. SetOfficeTypeCode and
' SetInsertMode reset the input controls and decide whether the service type or the service kind
' combo box is the one the user picks from, and IsEditting reports whether any input holds a
' value. btn_Down_Click validates the inputs, builds an OfficeService and adds or replaces it in
' currentOffice, then rebuilds spr_ServiceList from currentOffice.GetOfficeServices() and returns
' the panel to insert mode. btn_Up_Click, a grid double-click and row validation load a chosen row
' back into the inputs, and btn_Delete_Click removes one. The handlers share currentOffice,
' officeTypeCode and state, and each one that touches the list first calls HasUntransmissions and,
' when it returns entries, shows a message and either stops or changes what follows.
Imports Business.Master.TO
Imports Business.Ledger.MOffice.TO
Imports Business.ControlMaster.TO

Namespace UI.Ledger
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

#Region "フィールド"


#End Region

#Region "プロパティ"

#End Region

    ''' <summary>
    ''' Returns False in reference state, or when every input is blank, the start and end month
    ''' controls are missing or blank, and rdo_SyahukuNasi is checked; any other value counts as
    ''' unsaved input. For office type code "6" the service type combo is left out of the check,
    ''' which matches SetInsertMode disabling that combo for this type.
    ''' </summary>
    Friend Function IsEditting() As Boolean
        If state.Equals(EdittingState.Reference) Then
            Return False
        ElseIf officeTypeCode.Equals("6") Then
            ' A checked rdo_SyahukuNasi counts as the untouched default, so choosing the other
            ' radio button alone makes the panel count as editing.
            If icmb_ServiceKind.Text.Equals(String.Empty) _
                AndAlso (idt_StartNengetsu Is Nothing OrElse idt_StartNengetsu.DominicalDate.Equals(String.Empty)) _
                AndAlso (idt_EndNengetsu Is Nothing OrElse idt_EndNengetsu.DominicalDate.Equals(String.Empty)) _
                AndAlso inm_Waribiki.Text.Equals(String.Empty) _
                AndAlso icmb_ChiikiKubun.Text.Equals(String.Empty) _
                AndAlso icmb_TokuteiJigyousyo.Text.Equals(String.Empty) _
                AndAlso icmb_Syogukaizen.Text.Equals(String.Empty) _
                AndAlso rdo_SyahukuNasi.Checked _
                AndAlso icmb_Tokuteisyogukaizen.Text.Equals(String.Empty) _
                AndAlso icmb_BaseupSien.Text.Equals(String.Empty) Then
                Return False
            End If
            Return True
        Else
            ' Same test as above with icmb_ServiceType added, since for these office types that
            ' combo is the one the user picks from.
            If icmb_ServiceType.Text.Equals(String.Empty) _
                AndAlso icmb_ServiceKind.Text.Equals(String.Empty) _
                AndAlso (idt_StartNengetsu Is Nothing OrElse idt_StartNengetsu.DominicalDate.Equals(String.Empty)) _
                AndAlso (idt_EndNengetsu Is Nothing OrElse idt_EndNengetsu.DominicalDate.Equals(String.Empty)) _
                AndAlso inm_Waribiki.Text.Equals(String.Empty) _
                AndAlso icmb_ChiikiKubun.Text.Equals(String.Empty) _
                AndAlso icmb_TokuteiJigyousyo.Text.Equals(String.Empty) _
                AndAlso icmb_Syogukaizen.Text.Equals(String.Empty) _
                AndAlso rdo_SyahukuNasi.Checked _
                AndAlso icmb_Tokuteisyogukaizen.Text.Equals(String.Empty) _
                AndAlso icmb_BaseupSien.Text.Equals(String.Empty) Then
                Return False
            End If
            Return True
        End If
    End Function

    ''' <summary>
    ''' Keeps office as currentOffice, which every later add, remove and care manager action works
    ''' on, then fills the grid from its services and adjusts the visible columns.
    ''' </summary>
    Friend Sub SetOfficeServices(office As Office)
        currentOffice = office
        SetOfficeServiceListData(office.GetOfficeServices())
        Setspr_ServiceListColumnsVisible()
    End Sub

    ''' <summary>
    ''' officeTypeCode becomes empty, so later checks against "6" take the other path; inputs and
    ''' grid are cleared and the care manager label is blanked and greyed.
    ''' </summary>
    Friend Sub ClearOfficeServiceInfo()
        officeTypeCode = String.Empty
        ClearData()
        ClearSpreadData()
        lbl_CareManager.Text = ""
        lbl_CareManager.Enabled = False
    End Sub

    ''' <summary>
    ''' The field is stored before ClearData and SetInsertMode because SetInsertMode reads
    ''' officeTypeCode to choose which combo box to enable.
    ''' </summary>
    Friend Sub SetOfficeTypeCode(officeTypeCode As String)
        Me.officeTypeCode = officeTypeCode
        ClearData()
        SetInsertMode()
        ' The full list is loaded first and the Select then narrows it for codes "2", "4", "5" and
        ' "6"; any other code keeps the full list. Only code "6" enables icmb_ServiceKind instead
        ' of icmb_ServiceType.
        SetAllServiceTypes()
        Select Case officeTypeCode
            Case "2"
                SetBasicServiceTypes()
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
            Case "4"
                SetOtherServiceTypes()
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
            Case "5"
                SetCommunityServiceType()
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
            Case "6"
                SetEnterpriseServiceType()
                icmb_ServiceType.Enabled = False
                icmb_ServiceKind.Enabled = True
            Case Else
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
        End Select
        ' Both combos are set back to white after the enable changes, so they start from a white
        ' background whatever colour they had before.
        SetComboBoxBackColor(Color.White, icmb_ServiceType)
        SetComboBoxBackColor(Color.White, icmb_ServiceKind)
    End Sub

    ''' <summary>
    ''' Clears only the grid, not currentOffice or officeTypeCode, then applies insert mode and
    ''' afterwards disables icmb_ServiceType, overriding any enable SetInsertMode has just set.
    ''' </summary>
    Friend Sub SetDefaultMode()
        ClearSpreadData()
        SetInsertMode()
        icmb_ServiceType.Enabled = False
        SetComboBoxBackColor(Color.White, icmb_ServiceType)
    End Sub

    ''' <summary>
    ''' In editable mode, enables the combo that matches officeTypeCode, the month inputs,
    ''' grp_Touroku and btn_Down, and disables every dependent input until a service is chosen. In
    ''' reference mode only state and the combo colours change. Either way state ends as Normal,
    ''' which IsEditting does not treat as reference.
    ''' </summary>
    Friend Sub SetInsertMode()
        If Not strCommonInfo.IsReference Then
            If officeTypeCode.Equals("6") Then
                icmb_ServiceType.Enabled = False
                icmb_ServiceKind.Enabled = True
            Else
                icmb_ServiceType.Enabled = True
                icmb_ServiceKind.Enabled = False
            End If
            lbl_Waribikiritsu.Enabled = False
            inm_Waribiki.Enabled = False
            ' Shows icmb_ChiikiKubun and hides icmb_ChiikiKubunSougou and both hint labels, so the
            ' panel starts from the same layout whichever variant was showing before.
            lbl_ChiikiKubun.Visible = True
            lbl_ChiikiKubun_disable_hatena.Visible = False
            lbl_ChiikiKubun_able_hatena.Visible = False
            icmb_ChiikiKubun.Visible = True
            icmb_ChiikiKubunSougou.Visible = False
            lbl_ChiikiKubun.Enabled = False
            icmb_ChiikiKubun.Enabled = False
            btn_ChiikiList.Enabled = False
            lbl_Syahuku.Enabled = False
            btn_Kijyunhoyiogaku.Enabled = False
            lbl_TokuteiJigyousyo.Enabled = False
            icmb_TokuteiJigyousyo.Enabled = False
            lbl_Syogukaizen.Enabled = False
            icmb_Syogukaizen.Enabled = False
            lbl_Tokuteisyogukaizen.Enabled = False
            icmb_Tokuteisyogukaizen.Enabled = False
            ' The Tokuteisyogukaizen and BaseupSien label texts are emptied here, along with their
            ' inputs being disabled.
            lbl_Tokuteisyogukaizen.Text = String.Empty
            lbl_BaseupSien.Enabled = False
            icmb_BaseupSien.Enabled = False
            lbl_BaseupSien.Text = String.Empty
            ' Each caption label gets the same light cyan background and the ＭＳ ゴシック font at 9.75
            ' points.
            lbl_ChiikiKubun.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ChiikiKubun.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_ServiceStartMonth.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ServiceStartMonth.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_ServiceEndMonth.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ServiceEndMonth.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_TokuteiJigyousyo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_TokuteiJigyousyo.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_Syogukaizen.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75F)
            lbl_BaseupSien.BackColor = Color.FromArgb(192, 255, 255)
            lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75F)
            grp_SyahukuKeigen.Enabled = False
            lbl_Service.Enabled = True
            lbl_ServiceStartMonth.Enabled = True
            idt_StartNengetsu.Enabled = True
            lbl_ServiceEndMonth.Enabled = True
            idt_EndNengetsu.Enabled = True
            grp_Touroku.Enabled = True
            btn_Down.Enabled = True
            state = EdittingState.Normal
        Else
            state = EdittingState.Normal
        End If
        ' These combo colour resets run in both editable and reference mode.
        SetComboBoxBackColor(Color.White, icmb_ServiceType)
        SetComboBoxBackColor(Color.White, icmb_ServiceKind)
        SetComboBoxBackColor(Color.White, icmb_ChiikiKubun)
        SetComboBoxBackColor(Color.White, icmb_TokuteiJigyousyo)
        SetComboBoxBackColor(Color.White, icmb_Syogukaizen)
        SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
        SetComboBoxBackColor(Color.White, icmb_BaseupSien)
    End Sub

    ''' <summary>
    ''' The DesignMode check keeps the tooltip setup and list loading out of the Forms designer. The
    ''' end month tooltip embeds Util.DateUtil.GetMaxJapaneseMonth(), so the text shows the value to
    ''' enter when no end is planned.
    ''' </summary>
    Private Sub OfficeServiceInfoControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not Me.DesignMode Then
            ToolTip1.SetToolTip(btn_ChiikiList, "都道府県別　地域区分適用地域一覧表を参照")
            idt_EndNengetsu_Tip.SetToolTip(idt_EndNengetsu, "サービスの提供を終了する予定が無い場合は「" & Util.DateUtil.GetMaxJapaneseMonth() & "」を入力")
            SetAllServiceTypes()
            spr_ServiceList_ScrollBar_Load(spr_ServiceList)
        End If
    End Sub

    ''' <summary>
    ''' Validation and checks all run before currentOffice is changed; any InvalidDataException
    ''' thrown on the way is caught below, shown, and focuses the control it carries, so nothing is
    ''' added.
    ''' </summary>
    Private Sub btn_Down_Click(sender As Object, e As EventArgs) Handles btn_Down.Click
        Try
            CheckData()
            ' The combo's SelectedIndex is used as the key into its SubItems dictionary, whose
            ' values are CodeName entries.
            Dim serviceTypeCode As String = CType(CType(icmb_ServiceType.SubItems, Dictionary(Of Integer, Object))(icmb_ServiceType.SelectedIndex), CodeName).GetCode()
            Dim startMonth As String = Util.DateUtil.ToDominicalMonth(idt_StartNengetsu.JapaneseDate)
            ' For office type "6" or service type code "4", a start month before "201504" is
            ' rejected. The months are compared as strings with CompareTo, so "201503" sorts
            ' before "201504", turns the start field pink and raises WK0014.
            If officeTypeCode.Equals("6") OrElse serviceTypeCode.Equals("4") Then
                If startMonth.CompareTo("201504") < 0 Then
                    idt_StartNengetsu.ComboColor = Color.Pink
                    Throw New InvalidDataException("WK0014", idt_StartNengetsu)
                End If
            End If
            ' This handler passes 1 to GetSelectedOffice where the other handlers pass 0; with
            ' pending untransmissions WKW098 is shown with the message and nothing is added.
            Dim untransmissions As IList = HasUntransmissions(GetSelectedOffice(1))
            If untransmissions.Count > 0 Then
                Dim message As String = GetHasUntransmissionMessage(untransmissions)
                Dim params(1) As String
                params(0) = message
                MessageBoxViewer.ShowDialog("WKW098", params)
                Return
            End If
            Dim officeService As OfficeService = AssembleOfficeService()
            ' A matching service already in the list is replaced only after a Yes to QKC009; No
            ' leaves both the list and the inputs untouched.
            If HasSameService(officeService) Then
                If MessageBoxViewer.ShowDialog("QKC009") = DialogResult.Yes Then
                    currentOffice.RemoveOfficeService(officeService)
                    currentOffice.AddOfficeService(officeService, Office.buttonModule.Down)
                Else
                    Return
                End If
            Else
                ' For a new service, if a grid row is current and its service has food and
                ' residence costs, those costs are read from cells 11 to 15 into a new
                ' OfficeServiceFoodResidentBaseCost, and the row's service is re-added with them,
                ' so it carries the values shown in those cells. Cell 16 is skipped when it shows
                ' "－", leaving the large room deduction unset.
                If spr_ServiceList.CurrentRow IsNot Nothing Then
                    ' Cell 17 holds the row's OfficeService object, not display text.
                    Dim currentService As OfficeService = CType(spr_ServiceList.CurrentRow.Cells(17).Value, OfficeService)
                    Dim foodResidentCost As New OfficeServiceFoodResidentBaseCost()
                    If currentService.GetHasFoodResidentCost() Then
                        foodResidentCost.SetFoodCost(CShort(spr_ServiceList.CurrentRow.Cells(11).Value))
                        foodResidentCost.SetUnitPrivateRoomCost(CShort(spr_ServiceList.CurrentRow.Cells(12).Value))
                        foodResidentCost.SetUnitSemiPrivateRoomCost(CShort(spr_ServiceList.CurrentRow.Cells(13).Value))
                        foodResidentCost.SetPrivateRoomCost(CShort(spr_ServiceList.CurrentRow.Cells(14).Value))
                        foodResidentCost.SetLargeRoomCost(CShort(spr_ServiceList.CurrentRow.Cells(15).Value))
                        If Not spr_ServiceList.CurrentRow.Cells(16).Value.Equals("－") Then
                            foodResidentCost.SetLargeRoomDeductCost(CShort(spr_ServiceList.CurrentRow.Cells(16).Value))
                        End If
                        currentService.SetFoodResidentCost(foodResidentCost)
                        currentOffice.RemoveOfficeService(CType(spr_ServiceList.CurrentRow.Cells(17).Value, OfficeService))
                        currentOffice.AddOfficeService(currentService, Office.buttonModule.Down)
                    End If
                End If
                currentOffice.AddOfficeService(officeService, Office.buttonModule.Down)
            End If
            ' After any change the grid is rebuilt from currentOffice, the new service is
            ' selected, and the inputs return to insert mode.
            SetOfficeServiceListData(currentOffice.GetOfficeServices())
            RaiseEvent SetCtrolGridStyleList(GetstyleInfoListInfo())
            SelectServiceInfoRow(officeService)
            ClearData()
            SetInsertMode()
            If spr_ServiceList.RowCount > 0 Then
                ' Selects cell 0 of the selected row and then restores the scroll position saved
                ' just before, so the view stays where it was.
                Dim selectedIndex As Integer = spr_ServiceList.SelectedRows(0).Index
                Dim firstDisplayedIndex As Integer = spr_ServiceList.FirstDisplayedScrollingRowIndex
                spr_ServiceList.Rows(selectedIndex).Cells(0).Selected = True
                spr_ServiceList.FirstDisplayedScrollingRowIndex = firstDisplayedIndex
            End If
            SetLblServiceMode(currentOffice.GetOfficeKind())
            ' Type "6" reloads its service kind list after the add.
            If officeTypeCode.Equals("6") Then
                SetEnterpriseServiceType()
            End If
            Setspr_ServiceListColumnsVisible()
        Catch ex As InvalidDataException
            ' An exception with an empty code shows nothing; otherwise the code is shown with its
            ' parameters when it has them.
            If Not ex.GetCode().Equals("") Then
                If ex.GetParams() IsNot Nothing Then
                    MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
                Else
                    MessageBoxViewer.ShowDialog(ex.GetCode())
                End If
                If ex.GetControl() IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Layout is suspended for the whole load, and the early exit on a No answer resumes it before
    ''' leaving, as the normal path does at the end.
    ''' </summary>
    Private Sub btn_Up_Click(sender As Object, e As EventArgs) Handles btn_Up.Click
        Me.SuspendLayout()
        Dim untransmissions As IList = New ArrayList()
        ' In reference mode the row is loaded read-only. When untransmissions exist, WKW045 is
        ' shown but the row still loads, in SetServiceDefMode instead of update mode.
        If strCommonInfo.IsReference Then
            SetOfficeServiceData()
            SetReferenceMode(strCommonInfo)
        Else
            untransmissions = HasUntransmissions(GetSelectedOffice(0))
            If untransmissions.Count > 0 Then
                Dim message As String = GetHasUntransmissionMessage(untransmissions)
                Dim params(1) As String
                params(0) = message
                params(1) = "サービス情報"
                MessageBoxViewer.ShowDialog("WKW045", params)
                SetOfficeServiceData()
                SetServiceDefMode()
            Else
                ' Unsaved input is discarded unless the user answers No to QKC002.
                If IsEditting() AndAlso MessageBoxViewer.ShowDialog("QKC002") = DialogResult.No Then
                    Me.ResumeLayout()
                    Exit Sub
                End If
                SetOfficeServiceData()
                SetUpdateMode()
            End If
        End If
        Me.ResumeLayout()
    End Sub

    ''' <summary>
    ''' Deletion is blocked with WKW019 when untransmissions exist; its two parameters are in the
    ''' reverse order to those of WKW045.
    ''' </summary>
    Private Sub btn_Delete_Click(sender As Object, e As EventArgs) Handles btn_Delete.Click
        Dim untransmissions As IList = New ArrayList()
        untransmissions = HasUntransmissions(GetSelectedOffice(0))
        If untransmissions.Count > 0 Then
            Dim message As String = GetHasUntransmissionMessage(untransmissions)
            Dim params(1) As String
            params(0) = "サービス情報"
            params(1) = message
            MessageBoxViewer.ShowDialog("WKW019", params)
            Return
        End If
        If MessageBoxViewer.ShowDialog("QKC003") = DialogResult.Yes Then
            Dim selectedIndex As Integer = spr_ServiceList.SelectedRows(0).Index
            Dim selectedService As OfficeService = CType(spr_ServiceList.Rows(selectedIndex).Cells(17).Value, OfficeService)
            Dim messageParams(2) As String
            Dim services As IList = currentOffice.GetOfficeServices()
            ' Looks for another service with the same service kind code and service type whose end
            ' month is not "999999" and differs from the selected one's. The first match shows
            ' IKI026 with its kind code and name, its end month and the month after it in Japanese
            ' month form. This is only a notice, and deletion continues either way.
            For i As Integer = 0 To services.Count - 1
                Dim service As OfficeService = CType(services(i), OfficeService)
                If Not service.GetEndMonth().Equals("999999") AndAlso service.GetServiceKindCode().Equals(selectedService.GetServiceKindCode()) Then
                    Dim serviceType As ServiceType = service.GetServiceKind().GetServiceType()
                    If serviceType.Equals(selectedService.GetServiceKind().GetServiceType()) AndAlso Not service.GetEndMonth().Equals(selectedService.GetEndMonth()) Then
                        messageParams(0) = service.GetServiceKindCode() & ":" & service.GetServiceKindName()
                        messageParams(1) = Util.DateUtil.ToJapaneseMonth(CType(services(i), OfficeService).GetEndMonth())
                        messageParams(2) = Util.DateUtil.ToJapaneseMonth(Util.DateUtil.GetNextMonth(CType(services(i), OfficeService).GetEndMonth()))
                        MessageBoxViewer.ShowDialog("IKI026", messageParams)
                        Exit For
                    End If
                End If
            Next
            ' Removes the service returned by GetSelectedOfficeService, then rebuilds the grid and
            ' applies the grid styles.
            currentOffice.RemoveOfficeService(GetSelectedOfficeService())
            SetOfficeServiceListData(currentOffice.GetOfficeServices())
            RaiseEvent SetCtrolGridStyleList(GetstyleInfoListInfo())
            ' If btn_CareManager is disabled at this point, all care managers are cleared from
            ' currentOffice.
            If Not btn_CareManager.Enabled Then
                currentOffice.ClearAllCareManagers()
            End If
            ClearData()
            SetInsertMode()
            ' An empty grid disables Up and Delete; otherwise the first row is selected.
            If spr_ServiceList.RowCount = 0 Then
                btn_Up.Enabled = False
                btn_Delete.Enabled = False
            Else
                SelectServiceInfoRow(0)
            End If
            Setspr_ServiceListColumnsVisible()
        End If
    End Sub

    ''' <summary>
    ''' Scans every service: kind codes "43", "73", "75" and "77" mark care manager services, and
    ''' "46" and "AF" mark community services. Community wins, so a list with both opens only
    ''' CommunityCareManagerForm, and with neither no form opens. Each form is created on first use
    ''' and reused on later clicks.
    ''' </summary>
    Private Sub btn_CareManager_Click(sender As Object, e As EventArgs) Handles btn_CareManager.Click
        Dim services As IList = currentOffice.GetOfficeServices()
        Dim isCareManagerService As Boolean = False
        Dim isCommunityService As Boolean = False
        For Each service As OfficeService In services
            Select Case service.GetServiceKind().GetServiceKindCode()
                Case "43", "73", "75", "77"
                    isCareManagerService = True
                Case "46", "AF"
                    isCommunityService = True
            End Select
        Next
        If isCommunityService Then
            If communityCareManagerForm Is Nothing Then
                communityCareManagerForm = New CommunityCareManagerForm()
            End If
            communityCareManagerForm.ShowDialog(Me, currentOffice, lbl_CareManager.Text, strCommonInfo)
            Return
        End If
        If isCareManagerService Then
            If careManagerForm Is Nothing Then
                careManagerForm = New CareManagerForm()
            End If
            careManagerForm.ShowDialog(Me, currentOffice, lbl_CareManager.Text, strCommonInfo)
        End If
    End Sub

    ''' <summary>
    ''' Double-clicking a data row selects its first cell and then runs the same path as btn_Up; the
    ''' header row index -1 is ignored.
    ''' </summary>
    Private Sub spr_ServiceList_DoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_ServiceList.CellDoubleClick
        If e.RowIndex <> -1 Then
            spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
            btn_Up_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Acts only when the grid itself is the active control and has a selected row, so validation
    ''' raised while another control is active does nothing.
    ''' </summary>
    Private Sub spr_ServiceList_RowValidating(sender As Object, e As DataGridViewCellCancelEventArgs) Handles spr_ServiceList.RowValidating
        If Me.ActiveControl IsNot Nothing AndAlso Me.ActiveControl.Name = spr_ServiceList.Name AndAlso e.RowIndex <> -1 AndAlso spr_ServiceList.RowCount <> 0 AndAlso spr_ServiceList.SelectedRows.Count <> 0 Then
            If Not strCommonInfo.IsReference Then
                Dim untransmissions As IList = New ArrayList()
                untransmissions = HasUntransmissions(GetSelectedOffice(0))
                ' With untransmissions the row change goes ahead without the unsaved-input prompt.
                If untransmissions.Count > 0 Then
                    ClearData()
                    SetInsertMode()
                    SetLblServiceMode(currentOffice.GetOfficeKind())
                    SelectServiceInfoRow(e.RowIndex)
                    Return
                End If
                ' Answering No to QKC002 cancels the row change, keeping the current row and the
                ' inputs as they are.
                If IsEditting() AndAlso MessageBoxViewer.ShowDialog("QKC002") = DialogResult.No Then
                    e.Cancel = True
                    Return
                End If
                ClearData()
                SetInsertMode()
                SetLblServiceMode(currentOffice.GetOfficeKind())
                SelectServiceInfoRow(e.RowIndex)
                Return
            End If
            ' In reference mode the inputs are cleared and reference mode is reapplied before the
            ' row is selected.
            ClearData()
            SetReferenceMode(strCommonInfo)
            SelectServiceInfoRow(e.RowIndex)
        End If
    End Sub

    ''' <summary>
    ''' Delete is enabled only when IsRecentService accepts the selected row, or row 0 when none is
    ''' selected; an empty grid leaves the button state as it was.
    ''' </summary>
    Private Sub spr_ServiceList_SelectionChanged(sender As Object, e As EventArgs) Handles spr_ServiceList.SelectionChanged
        If spr_ServiceList.RowCount > 0 Then
            Dim selectedIndex As Integer = 0
            If spr_ServiceList.SelectedRows.Count > 0 Then
                selectedIndex = spr_ServiceList.SelectedRows(0).Index
            End If
            If IsRecentService(selectedIndex) Then
                btn_Delete.Enabled = True
                Return
            End If
            btn_Delete.Enabled = False
        End If
    End Sub

End Class
End Namespace
