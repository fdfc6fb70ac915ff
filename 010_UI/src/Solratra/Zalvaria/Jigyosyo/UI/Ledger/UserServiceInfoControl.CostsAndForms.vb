' Drives two panels of the user ledger control: dated food and residence cost-limit entries shown
' in the spr_FutanList grid and edited through input fields, and a set of per-user form checkboxes
' that feed a UserService. For cost entries, SetUserFoodResidenceCost fills the grid from
' currentUser. btn_Up4 loads the active row into the fields and sets editting, and btn_Down4
' validates, then adds or modifies the entry and redraws the grid. SetDefaultMode and
' SetUpdateMode switch the shared editting flag that CheckData, IsEditting and the buttons read.
' loadingService stops SetKyotakuServiceEnabled from changing currentUser's service while
' SetUserService copies it into the checkboxes.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports FarPoint.Win


Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Partial Public Class UserServiceInfoControl
    Inherits System.Windows.Forms.UserControl

#Region "食費、居住費の情報"

#Region "ボタンクリックイベント"

    ''' <summary>
    ''' Switches to update mode for the grid's active row; if an edit is already open, the user must
    ''' confirm before its unsaved field values are discarded.
    ''' </summary>
    Private Sub btn_Up4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Up4.Click

        If (editting) Then
            If MessageBoxViewer.ShowDialog("C002") <> DialogResult.Yes Then
                Exit Sub
            End If
        End If

        ' SetUpdateMode clears the fields first, so SetUserFoodResidenceCostData only has to tick
        ' the boxes whose cost is targeted.
        Call SetUpdateMode()
        Call SetUserFoodResidenceCostData()

    End Sub

    ''' <summary>
    ''' Saves the fields as a new entry, or over the entry being edited; validation failures surface
    ''' as InvalidDataException from CheckData before anything is changed on currentUser.
    ''' </summary>
    Private Sub btn_Down4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Down4.Click
        Try
            Call CheckData()
            Dim foodResidenceCost As UserFoodResidenceCost = AssembleUserFoodResidenceCost()

            If editting Then
                ' Declining the confirmation leaves update mode and the field values as they are,
                ' so the user can keep editing.
                If MessageBoxViewer.ShowDialog("C009") = DialogResult.Yes Then
                    currentUser.ModifyUserFoodResidenceCost(foodResidenceCost)
                Else
                    Exit Sub
                End If
            Else
                currentUser.AddUserFoodResidenceCost(foodResidenceCost)
            End If

            ' The grid is rebuilt from currentUser's list so it shows the stored order, and column
            ' 8 gets the newly stored objects.
            Call SetUserFoodResidenceCost(currentUser)
            Call SelectUserFoodResidenceCostRow(foodResidenceCost)

            Call SetDefaultMode()

            spr_FutanList.ShowActiveCell(Spread.VerticalPosition.Nearest, Spread.HorizontalPosition.Nearest)

        Catch ex As InvalidDataException
            ' The exception carries both the message code and, optionally, the control that
            ' failed, which receives focus so the user lands on the bad field.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Removes the object held in column 8 of the active row, then rebuilds the grid and returns to
    ''' default mode.
    ''' </summary>
    Private Sub btn_Delete4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Delete4.Click
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            currentUser.RemoveUserFoodResidenceCost(GetSelectedUserFoodResidenceCost())
            Call SetUserFoodResidenceCost(currentUser)
            Call SetDefaultMode()
        End If
    End Sub
#End Region

#Region "チェック機能"

    ''' <summary>
    ''' Throws InvalidDataException at the first failed check, so later checks run only when earlier
    ''' ones pass. Background colours are reset first so a highlight from a previous failed attempt
    ''' does not linger.
    ''' </summary>
    Private Sub CheckData()
        Call SetAllControlBackColor(Color.White)

        Call UIDataValidator.CheckRequire(ied_SNengetsu)
        Call UIDataValidator.CheckRequire(ied_ENengetsu)

        ' Both months must be at or after the "20000401" bound, and the start may not come after
        ' the end.
        Call UIDataValidator.CheckStartRange(ied_SNengetsu, "20000401")
        Call UIDataValidator.CheckStartRange(ied_ENengetsu, "20000401")
        Call UIDataValidator.CheckRange(ied_SNengetsu, ied_ENengetsu)

        ' The overlap check runs only when adding; in update mode the edited entry is still in the
        ' grid and would always overlap itself. Each row's displayed months are converted back
        ' with a True flag for the start and False for the end before comparison.
        If Not editting Then
            Dim sheetData As Spread.Model.ISheetDataModel = spr_FutanList_Sheet1.Models.Data
            For i As Integer = 0 To sheetData.RowCount - 1
                Dim startDate As String = DateUtil.ToDominicalDate(sheetData.GetValue(i, 0).ToString, True)
                Dim endDate As String = DateUtil.ToDominicalDate(sheetData.GetValue(i, 1).ToString, False)
                Call UIDataValidator.CheckOverlapping(ied_SNengetsu, ied_ENengetsu, startDate, endDate, "W014")
            Next
        End If
    End Sub

#End Region

#Region "取得処理"

    ''' <summary>
    ''' Column 8 of each grid row holds the UserFoodResidenceCost object itself, so the selection
    ''' maps straight back to the business entry.
    ''' </summary>
    Private Function GetSelectedUserFoodResidenceCost() As UserFoodResidenceCost
        Dim index As Integer = spr_FutanList_Sheet1.ActiveRowIndex
        Return spr_FutanList_Sheet1.Models.Data.GetValue(index, 8)
    End Function

#End Region

#Region "セット処理"

    ''' <summary>
    ''' Copies the active row into the edit fields. Only the first row (index 0) allows the end
    ''' month to be changed; both months are locked on every other row, and the start month is
    ''' always locked.
    ''' </summary>
    Private Sub SetUserFoodResidenceCostData()
        Dim index As Integer = spr_FutanList_Sheet1.ActiveRowIndex
        ied_SNengetsu.Text = spr_FutanList_Sheet1.Models.Data.GetValue(index, 0).ToString
        ied_ENengetsu.Text = spr_FutanList_Sheet1.Models.Data.GetValue(index, 1).ToString

        If index.ToString.Equals("0") Then
            ied_SNengetsu.Enabled = False
            ied_ENengetsu.Enabled = True
        Else
            ied_SNengetsu.Enabled = False
            ied_ENengetsu.Enabled = False
        End If

        ' Checked is set before Value in each pair below because setting Checked fires the
        ' CheckedChanged handler, which resets the amount to 0. Assigning the value first would
        ' lose it.
        Dim foodResidenceCost As UserFoodResidenceCost = spr_FutanList_Sheet1.Models.Data.GetValue(index, 8)

        If (foodResidenceCost.GetFoodLimitCost.IsTarget) Then
            chk_Syokuhi.Checked = True
            inm_SyokuhiGaku.Value = foodResidenceCost.GetFoodLimitCost.GetCost
        End If
        If (foodResidenceCost.GetUnitPrivateRoomLimitCost.IsTarget) Then
            chk_UnitKoshitsu.Checked = True
            inm_UnitGaku.Value = foodResidenceCost.GetUnitPrivateRoomLimitCost.GetCost
        End If
        If (foodResidenceCost.GetUnitSemiprivateRoomLimitCost.IsTarget) Then
            chk_UnitJunKoshitsu.Checked = True
            inm_UnitJunGaku.Value = foodResidenceCost.GetUnitSemiprivateRoomLimitCost.GetCost
        End If
        If (foodResidenceCost.GetPrivateTokuyouLimitCost.IsTarget) Then
            chk_JuraiTokuyou.Checked = True
            inm_JuraiTokuGaku.Value = foodResidenceCost.GetPrivateTokuyouLimitCost.GetCost
        End If
        If (foodResidenceCost.GetPrivateRoukenLimitCost.IsTarget) Then
            chk_JuraiRouRyou.Checked = True
            inm_JuraiRouRyouGaku.Value = foodResidenceCost.GetPrivateRoukenLimitCost.GetCost
        End If
        If (foodResidenceCost.GetLargeRoomLimitCost.IsTarget) Then
            chk_Tasyoshitsu.Checked = True
            inm_TasyoshitsuGaku.Value = foodResidenceCost.GetLargeRoomLimitCost.GetCost
        End If
    End Sub

    ''' <summary>
    ''' Builds a new entry from the fields. An amount box with empty text yields Nothing as the
    ''' cost, which is what the CheckedChanged handlers leave in an unchecked box.
    ''' </summary>
    Private Function AssembleUserFoodResidenceCost() As UserFoodResidenceCost

        Dim foodResidenceCost As New UserFoodResidenceCost()
        Call foodResidenceCost.SetStartMonth(DateUtil.ToDominicalMonth(ied_SNengetsu.Text))
        Call foodResidenceCost.SetEndMonth(DateUtil.ToDominicalMonth(ied_ENengetsu.Text))

        ' IIf evaluates both branches, so Value is read even when the text is empty; only the
        ' selected result is passed to UserLimitCost.
        Call foodResidenceCost.SetFoodLimitCost(New UserLimitCost(chk_Syokuhi.Checked, IIf(inm_SyokuhiGaku.Text = "", Nothing, inm_SyokuhiGaku.Value)))
        Call foodResidenceCost.SetUnitPrivateRoomLimitCost(New UserLimitCost(chk_UnitKoshitsu.Checked, IIf(inm_UnitGaku.Text = "", Nothing, inm_UnitGaku.Value)))
        Call foodResidenceCost.SetUnitSemiprivateRoomLimitCost(New UserLimitCost(chk_UnitJunKoshitsu.Checked, IIf(inm_UnitJunGaku.Text = "", Nothing, inm_UnitJunGaku.Value)))
        Call foodResidenceCost.SetPrivateTokuyouLimitCost(New UserLimitCost(chk_JuraiTokuyou.Checked, IIf(inm_JuraiTokuGaku.Text = "", Nothing, inm_JuraiTokuGaku.Value)))
        Call foodResidenceCost.SetPrivateRoukenLimitCost(New UserLimitCost(chk_JuraiRouRyou.Checked, IIf(inm_JuraiRouRyouGaku.Text = "", Nothing, inm_JuraiRouRyouGaku.Value)))
        Call foodResidenceCost.SetLargeRoomLimitCost(New UserLimitCost(chk_Tasyoshitsu.Checked, IIf(inm_TasyoshitsuGaku.Text = "", Nothing, inm_TasyoshitsuGaku.Value)))
        ' The three Shin limits are always stored as not targeted with cost 0, whatever chk_Shin1
        ' to chk_Shin3 show.
        Call foodResidenceCost.SetShin1LimitCost(New UserLimitCost(False, 0))
        Call foodResidenceCost.SetShin2LimitCost(New UserLimitCost(False, 0))
        Call foodResidenceCost.SetShin3LimitCost(New UserLimitCost(False, 0))

        Return foodResidenceCost

    End Function

    ''' <summary>
    ''' Replaces currentUser and redraws the grid. Columns 0 and 1 hold the months, columns 2 to 7
    ''' hold the six costs, and column 8 holds the entry object.
    ''' </summary>
    Friend Sub SetUserFoodResidenceCost(ByVal user As User)
        currentUser = user
        Dim userFoodResidenceCosts As IList = currentUser.GetUserFoodResidenceCosts()

        Dim sheetData As Spread.Model.ISheetDataModel = spr_FutanList_Sheet1.Models.Data
        ' Setting RowCount to 0 before the real count drops every old row, so no stale cell values
        ' or objects survive when the list shrinks or grows.
        sheetData.RowCount = 0
        sheetData.RowCount = userFoodResidenceCosts.Count
        For i As Integer = 0 To userFoodResidenceCosts.Count - 1
            Dim foodResidenceCost As UserFoodResidenceCost = userFoodResidenceCosts(i)
            Call sheetData.SetValue(i, 0, DateUtil.ToJapaneseMonth(foodResidenceCost.GetStartMonth))
            Call sheetData.SetValue(i, 1, DateUtil.ToJapaneseMonth(foodResidenceCost.GetEndMonth))

            ' A non-targeted cost shows "－" instead of an amount, so a zero cost that is targeted
            ' can still be told apart from no target.
            If foodResidenceCost.GetFoodLimitCost.IsTarget Then
                Call sheetData.SetValue(i, 2, Format(foodResidenceCost.GetFoodLimitCost.GetCost, FormatPattern))
            Else
                Call sheetData.SetValue(i, 2, "－")
            End If

            If foodResidenceCost.GetUnitPrivateRoomLimitCost.IsTarget Then
                Call sheetData.SetValue(i, 3, Format(foodResidenceCost.GetUnitPrivateRoomLimitCost.GetCost, FormatPattern))
            Else
                Call sheetData.SetValue(i, 3, "－")
            End If

            If foodResidenceCost.GetUnitSemiprivateRoomLimitCost.IsTarget Then
                Call sheetData.SetValue(i, 4, Format(foodResidenceCost.GetUnitSemiprivateRoomLimitCost.GetCost, FormatPattern))
            Else
                Call sheetData.SetValue(i, 4, "－")
            End If

            If foodResidenceCost.GetPrivateTokuyouLimitCost.IsTarget Then
                Call sheetData.SetValue(i, 5, Format(foodResidenceCost.GetPrivateTokuyouLimitCost.GetCost, FormatPattern))
            Else
                Call sheetData.SetValue(i, 5, "－")
            End If

            If foodResidenceCost.GetPrivateRoukenLimitCost.IsTarget Then
                Call sheetData.SetValue(i, 6, Format(foodResidenceCost.GetPrivateRoukenLimitCost.GetCost, FormatPattern))
            Else
                Call sheetData.SetValue(i, 6, "－")
            End If

            If foodResidenceCost.GetLargeRoomLimitCost.IsTarget Then
                Call sheetData.SetValue(i, 7, Format(foodResidenceCost.GetLargeRoomLimitCost.GetCost, FormatPattern))
            Else
                Call sheetData.SetValue(i, 7, "－")
            End If

            Call sheetData.SetValue(i, 8, foodResidenceCost)
        Next

        ' With at least one row, the first row is selected and both Up and Delete are enabled; an
        ' empty list disables both so neither handler can read a missing active row.
        If sheetData.RowCount > 0 Then
            Call SelectUserFoodResidenceCostRow(0)
            btn_Up4.Enabled = True
            btn_Delete4.Enabled = True
        Else
            btn_Up4.Enabled = False
            btn_Delete4.Enabled = False
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Ticking a cost starts its amount at 0 and enables the box; unticking clears it to Nothing
    ''' and disables it. This keeps a disabled box from holding a stale amount that
    ''' AssembleUserFoodResidenceCost would pick up.
    ''' </summary>
    Private Sub chk_Syokuhi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Syokuhi.CheckedChanged
        If (chk_Syokuhi.Checked = True) Then
            inm_SyokuhiGaku.Value = 0
            inm_SyokuhiGaku.Enabled = True
        Else
            inm_SyokuhiGaku.Value = Nothing
            inm_SyokuhiGaku.Enabled = False
        End If
    End Sub

    Private Sub chk_UnitKoshitsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_UnitKoshitsu.CheckedChanged
        If (chk_UnitKoshitsu.Checked = True) Then
            inm_UnitGaku.Value = 0
            inm_UnitGaku.Enabled = True
        Else
            inm_UnitGaku.Value = Nothing
            inm_UnitGaku.Enabled = False
        End If
    End Sub

    Private Sub chk_UnitJunKoshitsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_UnitJunKoshitsu.CheckedChanged
        If (chk_UnitJunKoshitsu.Checked = True) Then
            inm_UnitJunGaku.Value = 0
            inm_UnitJunGaku.Enabled = True
        Else
            inm_UnitJunGaku.Value = Nothing
            inm_UnitJunGaku.Enabled = False
        End If
    End Sub

    Private Sub chk_JuraiTokuyou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_JuraiTokuyou.CheckedChanged
        If (chk_JuraiTokuyou.Checked = True) Then
            inm_JuraiTokuGaku.Value = 0
            inm_JuraiTokuGaku.Enabled = True
        Else
            inm_JuraiTokuGaku.Value = Nothing
            inm_JuraiTokuGaku.Enabled = False
        End If
    End Sub

    Private Sub chk_JuraiRouRyou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_JuraiRouRyou.CheckedChanged
        If (chk_JuraiRouRyou.Checked = True) Then
            inm_JuraiRouRyouGaku.Value = 0
            inm_JuraiRouRyouGaku.Enabled = True
        Else
            inm_JuraiRouRyouGaku.Value = Nothing
            inm_JuraiRouRyouGaku.Enabled = False
        End If
    End Sub

    Private Sub chk_Tasyoshitsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Tasyoshitsu.CheckedChanged
        If (chk_Tasyoshitsu.Checked = True) Then
            inm_TasyoshitsuGaku.Value = 0
            inm_TasyoshitsuGaku.Enabled = True
        Else
            inm_TasyoshitsuGaku.Value = Nothing
            inm_TasyoshitsuGaku.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' chk_Shin1 to chk_Shin3 follow the same pattern, but their amounts are not read by
    ''' AssembleUserFoodResidenceCost or cleared by ClearData.
    ''' </summary>
    Private Sub chk_Shin1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Shin1.CheckedChanged
        If (chk_Shin1.Checked = True) Then
            inm_Shin1Gaku.Value = 0
            inm_Shin1Gaku.Enabled = True
        Else
            inm_Shin1Gaku.Value = Nothing
            inm_Shin1Gaku.Enabled = False
        End If

    End Sub

    Private Sub chk_Shin2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Shin2.CheckedChanged
        If (chk_Shin2.Checked = True) Then
            inm_Shin2Gaku.Value = 0
            inm_Shin2Gaku.Enabled = True
        Else
            inm_Shin2Gaku.Value = Nothing
            inm_Shin2Gaku.Enabled = False
        End If

    End Sub

    Private Sub chk_Shin3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Shin3.CheckedChanged
        If (chk_Shin3.Checked = True) Then
            inm_Shin3Gaku.Value = 0
            inm_Shin3Gaku.Enabled = True
        Else
            inm_Shin3Gaku.Value = Nothing
            inm_Shin3Gaku.Enabled = False
        End If

    End Sub

#End Region

#Region "その他"

    ''' <summary>
    ''' Empties both the edit fields and the grid, as opposed to ClearData, which leaves the grid
    ''' rows in place.
    ''' </summary>
    Friend Sub ClearUserFoodResidenceCostInfo()
        Call ClearData()

        Dim sheetData As Spread.Model.ISheetDataModel = spr_FutanList_Sheet1.Models.Data
        sheetData.RowCount = 0
    End Sub

    ''' <summary>
    ''' The "平成__年__月" text is the blank-field state that IsEditting compares against, so the two
    ''' literals must stay identical. Amounts are cleared explicitly as well, because unticking a
    ''' box that is already unticked fires no handler.
    ''' </summary>
    Friend Sub ClearData()
        ied_SNengetsu.Text = "平成__年__月"
        ied_ENengetsu.Text = "平成__年__月"
        chk_Syokuhi.Checked = False
        chk_UnitKoshitsu.Checked = False
        chk_UnitJunKoshitsu.Checked = False
        chk_JuraiTokuyou.Checked = False
        chk_JuraiRouRyou.Checked = False
        chk_Tasyoshitsu.Checked = False
        inm_SyokuhiGaku.Value = Nothing
        inm_UnitGaku.Value = Nothing
        inm_UnitJunGaku.Value = Nothing
        inm_JuraiTokuGaku.Value = Nothing
        inm_JuraiRouRyouGaku.Value = Nothing
        inm_TasyoshitsuGaku.Value = Nothing
    End Sub

    ''' <summary>
    ''' Resets every form checkbox and selects rdo_Nothin. The checkbox handlers still fire, so
    ''' SetKyotakuServiceEnabled may clear fields on currentUser's service if a user is set.
    ''' </summary>
    Friend Sub ClearUserServiceInfo()
        chk_KyufuKanrihyo.Checked = False
        chk_Yoshiki2.Checked = False
        chk_Yoshiki3.Checked = False
        chk_Yoshiki4.Checked = False
        chk_Yoshiki5.Checked = False
        chk_Yoshiki6.Checked = False
        chk_Yoshiki8.Checked = False
        chk_Yoshiki9.Checked = False
        chk_Yoshiki10.Checked = False
        rdo_Nothin.Checked = True
    End Sub
    ''' <summary>
    ''' Makes rowIndex active and selects columns 0 to 10 of that row. Delete is enabled only when
    ''' the first row (index 0 or below) is active, and disabled for any later row.
    ''' </summary>
    Private Sub SelectUserFoodResidenceCostRow(ByVal rowIndex As Integer)
        spr_FutanList_Sheet1.ClearSelection()
        spr_FutanList_Sheet1.ActiveRowIndex = rowIndex
        spr_FutanList_Sheet1.AddSelection(rowIndex, 0, 1, 11)

        If rowIndex <= 0 Then
            Me.btn_Delete4.Enabled = True
        Else
            Me.btn_Delete4.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only the two month fields are recoloured; these are the controls CheckData validates.
    ''' </summary>
    Friend Sub SetAllControlBackColor(ByVal color As Color)
        ied_SNengetsu.BackColor = color
        ied_ENengetsu.BackColor = color


    End Sub
    ''' <summary>
    ''' Returns to add mode: fields are cleared and unlocked, the grid rejoins tab order, and
    ''' btn_Down4 will then add a new entry.
    ''' </summary>
    Friend Sub SetDefaultMode()
        Call ClearData()
        Call SetAllControlBackColor(Color.White)
        ied_SNengetsu.Enabled = True
        ied_ENengetsu.Enabled = True
        editting = False
        spr_FutanList.TabStop = True

    End Sub

    ''' <summary>
    ''' Enters update mode: Delete is disabled and the grid leaves tab order while an entry is being
    ''' edited, and editting makes btn_Down4 modify instead of add.
    ''' </summary>
    Private Sub SetUpdateMode()
        Call ClearData()
        Call SetAllControlBackColor(Color.White)
        Me.btn_Delete4.Enabled = False
        editting = True
        spr_FutanList.TabStop = False
    End Sub


    Private loadingService As Boolean

    Friend Sub SetUserService(ByVal user As User)
        ' currentUser must be assigned before SetKyotakuServiceEnabled runs, because it writes to
        ' currentUser's service. It is skipped while the checkboxes are being loaded.
        currentUser = user
        ' Example: while loading, ticking chk_Yoshiki2 with chk_KyufuKanrihyo still unticked would
        ' otherwise run the last branch of SetKyotakuServiceEnabled in that moment and wipe the
        ' creation type.
        loadingService = True

        Dim service As UserService = currentUser.GetUserService()

        Me.chk_KyufuKanrihyo.Checked = service.IsTargetForm(UserService.TargetForm.BenefitForm)
        Me.chk_Yoshiki2.Checked = service.IsTargetForm(UserService.TargetForm.No2Form)

        Me.chk_Yoshiki3.Checked = service.IsTargetForm(UserService.TargetForm.No3Form)

        Me.chk_Yoshiki4.Checked = service.IsTargetForm(UserService.TargetForm.No4Form)

        Me.chk_Yoshiki5.Checked = service.IsTargetForm(UserService.TargetForm.No5Form)

        Me.chk_Yoshiki6.Checked = service.IsTargetForm(UserService.TargetForm.No6Form)

        Me.chk_Yoshiki8.Checked = service.IsTargetForm(UserService.TargetForm.No8Form)

        Me.chk_Yoshiki9.Checked = service.IsTargetForm(UserService.TargetForm.No9Form)

        Me.chk_Yoshiki10.Checked = service.IsTargetForm(UserService.TargetForm.No10Form)
        ' The radio button is set after chk_Yoshiki8, because that box's handler, which
        ' loadingService does not guard, resets rdo_Tokurei to False.
        Me.rdo_Tokurei.Checked = service.IsOldMeasure

        loadingService = False
        ' Runs once after loading so btn_Kyotaku's state and any clearing reflect the finished set
        ' of checkboxes.
        Call Me.SetKyotakuServiceEnabled()

    End Sub

    ''' <summary>
    ''' The form flags and the old-measure flag come from the controls, while creation type, support
    ''' office number, creation date and contract date are copied from currentUser's service. Each
    ''' of those four is copied only when it is not empty; otherwise the new object keeps its own
    ''' value.
    ''' </summary>
    Friend Function AssembleUserService() As UserService

        Dim service As New UserService
        service.SetTargetForm((UserService.TargetForm.BenefitForm), chk_KyufuKanrihyo.Checked)
        service.SetTargetForm((UserService.TargetForm.No2Form), chk_Yoshiki2.Checked)
        service.SetTargetForm((UserService.TargetForm.No3Form), chk_Yoshiki3.Checked)
        service.SetTargetForm((UserService.TargetForm.No4Form), chk_Yoshiki4.Checked)
        service.SetTargetForm((UserService.TargetForm.No5Form), chk_Yoshiki5.Checked)
        service.SetTargetForm((UserService.TargetForm.No6Form), chk_Yoshiki6.Checked)
        service.SetTargetForm((UserService.TargetForm.No8Form), chk_Yoshiki8.Checked)
        service.SetTargetForm((UserService.TargetForm.No9Form), chk_Yoshiki9.Checked)
        service.SetTargetForm((UserService.TargetForm.No10Form), chk_Yoshiki10.Checked)
        If Not currentUser.GetUserService.GetCreationType().Equals(String.Empty) Then
            service.SetCreationType(currentUser.GetUserService.GetCreationType())
        End If
        If Not currentUser.GetUserService.GetSupportOfficeNo().Equals(String.Empty) Then
            service.SetSupportOfficeNo(currentUser.GetUserService.GetSupportOfficeNo())
        End If
        If Not currentUser.GetUserService.GetCreationDate().Equals(String.Empty) Then
            service.SetCreationDate(currentUser.GetUserService.GetCreationDate())
        End If
        If Not currentUser.GetUserService.GetContractDate().Equals(String.Empty) Then
            service.SetContractDate(currentUser.GetUserService.GetContractDate())
        End If
        service.SetOldMeasure(Me.rdo_Tokurei.Checked)
        Return service

    End Function

    ''' <summary>
    ''' Rejects the service when currentUser's service has an empty creation type, which
    ''' SetKyotakuServiceEnabled causes whenever none of the qualifying forms is ticked.
    ''' </summary>
    Friend Sub CheckServiceData()
        If currentUser.GetUserService.GetCreationType.Equals(String.Empty) Then
            Throw New InvalidDataException("N029")
        End If
    End Sub

    Private Sub chk_KyufuKanrihyo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_KyufuKanrihyo.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    Private Sub chk_Yoshiki2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki2.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    Private Sub chk_Yoshiki3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki3.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    Private Sub chk_Yoshiki4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki4.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    Private Sub chk_Yoshiki5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki5.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    Private Sub chk_Yoshiki6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki6.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    ''' <summary>
    ''' Form 8 toggles the group holding the old-measure radios and always resets the choice to
    ''' rdo_Nothin. It does not call SetKyotakuServiceEnabled because form 8 is not part of that
    ''' method's conditions.
    ''' </summary>
    Private Sub chk_Yoshiki8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki8.CheckedChanged
        If chk_Yoshiki8.Checked Then
            grp_NyusyosyaGroup.Enabled = True
            rdo_Nothin.Checked = True
            rdo_Tokurei.Checked = False
        Else
            grp_NyusyosyaGroup.Enabled = False
            rdo_Nothin.Checked = True
            rdo_Tokurei.Checked = False
        End If
    End Sub
    Private Sub chk_Yoshiki9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki9.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub
    Private Sub chk_Yoshiki10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki10.CheckedChanged
        SetKyotakuServiceEnabled()
    End Sub

    ''' <summary>
    ''' Ticking chk_KyufuKanrihyo enables btn_Kyotaku and keeps all four creation fields. Otherwise,
    ''' any of forms 2 to 6 enables the button but clears the creation and contract dates. With none
    ''' of those ticked, the button is disabled and all four fields are cleared. Example: only
    ''' chk_Yoshiki9 ticked falls into that last branch.
    ''' </summary>
    Private Sub SetKyotakuServiceEnabled()
        ' Skipped while SetUserService is loading, so partial checkbox states cannot clear fields
        ' on currentUser.
        If loadingService Then Exit Sub
        If chk_KyufuKanrihyo.Checked Then
            btn_Kyotaku.Enabled = True
        ElseIf chk_Yoshiki2.Checked OrElse chk_Yoshiki3.Checked OrElse chk_Yoshiki4.Checked OrElse chk_Yoshiki5.Checked OrElse chk_Yoshiki6.Checked Then
            btn_Kyotaku.Enabled = True
            currentUser.GetUserService.SetCreationDate(String.Empty)
            currentUser.GetUserService.SetContractDate(String.Empty)
        Else
            btn_Kyotaku.Enabled = False
            currentUser.GetUserService.SetCreationType(String.Empty)
            currentUser.GetUserService.SetSupportOfficeNo(String.Empty)
            currentUser.GetUserService.SetCreationDate(String.Empty)
            currentUser.GetUserService.SetContractDate(String.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Reports unsaved input. It returns False only when not in update mode and both months still
    ''' show the blank text with all six cost boxes unticked; update mode alone always counts as
    ''' editing. Amount boxes are not inspected, since they only hold a value while their box is
    ''' ticked.
    ''' </summary>
    Friend Function IsEditting() As Boolean
        If Not editting _
                  AndAlso Me.ied_SNengetsu.Text.Equals("平成__年__月") _
                  AndAlso Me.ied_ENengetsu.Text.Equals("平成__年__月") _
                  AndAlso Me.chk_Syokuhi.Checked = False _
                  AndAlso Me.chk_UnitKoshitsu.Checked = False _
                  AndAlso Me.chk_UnitJunKoshitsu.Checked = False _
                  AndAlso Me.chk_JuraiTokuyou.Checked = False _
                  AndAlso Me.chk_JuraiRouRyou.Checked = False _
                  AndAlso Me.chk_Tasyoshitsu.Checked = False Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region
End Class
End Namespace
