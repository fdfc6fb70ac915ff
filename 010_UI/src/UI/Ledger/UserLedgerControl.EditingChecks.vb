' Holds the ledger form's checks for unsaved edits and its row-change guards for the six detail
' grids. Each Is…Editting function reports whether a section has pending input: either its editing
' flag is set, or any input differs from its initial value. Each grid's RowValidating handler uses
' the matching editing flag to decide whether leaving a row needs a QKC002 confirmation.
' Cancelling keeps the row and its edits, and Yes restores the section's default mode. The rest
' keeps a copy of the name combo's data and redisplays that combo's list view when the form or its
' child controls are clicked.
Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements UI.IMenuClosingHandler

#Region "Private Variable"
    ''' <summary>
    ''' Default text for icmb_Kyufuritsu; IsInsurancesEditting treats the combo as untouched only
    ''' while its text equals this value.
    ''' </summary>
    Private Const InitialKyufuritsu As Integer = 90

#End Region

    ''' <summary>
    ''' Keeps the vertical bar on spr_SyahukuList visible. The handler is detached first because
    ''' Show raises VisibleChanged again, which would re-enter this method, and it is reattached at
    ''' the end.
    ''' </summary>
    Private Sub spr_SyahukuList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler spr_SyahukuListVsBar.VisibleChanged, AddressOf spr_SyahukuList_VsBar_VisibleChanged
        If spr_SyahukuListVsBar.Visible = False Then
            ' The bar is placed one pixel inside the grid's border on each side. For example, a
            ' 300 by 200 client area and a bar 17 wide give location (282, 1) and height 198.
            Dim c_BorderWidth As Integer = 2
            spr_SyahukuListVsBar.Location = New Point(Me.spr_SyahukuList.ClientRectangle.Width - spr_SyahukuListVsBar.Width - 1, 1)
            spr_SyahukuListVsBar.Size = New Size(spr_SyahukuListVsBar.Width, Me.spr_SyahukuList.ClientRectangle.Height - c_BorderWidth)
            spr_SyahukuListVsBar.Show()
        End If
        AddHandler spr_SyahukuListVsBar.VisibleChanged, AddressOf spr_SyahukuList_VsBar_VisibleChanged
    End Sub

#Region " Event "
    ''' <summary>
    ''' Returns False only when the flag is clear, both dates are empty and the combo still shows
    ''' its initial value; any single difference counts as editing.
    ''' </summary>
    Private Function IsInsurancesEditting() As Boolean
        If (Not userInsurancesEditting AndAlso ied_SNengetsu.DominicalDate.Equals(String.Empty) AndAlso ied_ENengetsu.DominicalDate.Equals(String.Empty) AndAlso icmb_Kyufuritsu.Text.Equals(InitialKyufuritsu.ToString)) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same pattern as IsInsurancesEditting: all inputs must be empty and the flag clear for False.
    ''' </summary>
    Private Function IsCareStateEditting() As Boolean
        If (Not userCareStateEditting AndAlso icmb_KaigoCondition.Text.Equals(String.Empty) AndAlso idt_HajimeNengetsu.DominicalDate.Equals(String.Empty) AndAlso idt_OwariNengatsu.DominicalDate.Equals(String.Empty)) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' The amount is compared through its text form, so only a value whose ToString is exactly "0"
    ''' counts as untouched.
    ''' </summary>
    Private Function IsPublicExpenseEditting() As Boolean
        If (Not userPublicExpenseEditting AndAlso icmb_Select.Text.Equals(String.Empty) AndAlso idt_SToshitsuki.DominicalDate.Equals(String.Empty) AndAlso idt_EToshitsuki.DominicalDate.Equals(String.Empty) AndAlso ied_FutansyaNo.Text.Equals(String.Empty) AndAlso ied_JukyusyaNo.Text.Equals(String.Empty) AndAlso inm_HonninFutangaku.Value.ToString.Equals("0")) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Any one of the eight checkboxes being checked, or either date being filled, makes this
    ''' return True.
    ''' </summary>
    Private Function IsCostEditting() As Boolean
        If (Not userCostEditting AndAlso ied_SNengetsu_Futan.DominicalDate.Equals(String.Empty) AndAlso ied_ENengetsu_Futan.DominicalDate.Equals(String.Empty) AndAlso Not chk_Syokuhi.Checked AndAlso Not chk_SyokuhiShisetsu.Checked AndAlso Not chk_SyokuhiTanki.Checked AndAlso Not chk_UnitKoshitsu.Checked AndAlso Not chk_UnitJunKoshitsu.Checked AndAlso Not chk_JuraiTokuyou.Checked AndAlso Not chk_JuraiRouRyou.Checked AndAlso Not chk_Tasyoshitsu.Checked) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Function IsJusyochiEditting() As Boolean
        ' An empty or absent selection in icmb_HokensyaNo_Touroku counts as untouched; only the
        ' selected item is checked, not typed text.
        If (Not userJusyochiEditting AndAlso ied_Snengetsu_Jusyochi.DominicalDate.Equals(String.Empty) AndAlso ied_Enengetsu_Jusyochi.DominicalDate.Equals(String.Empty) AndAlso String.IsNullOrEmpty(icmb_HokensyaNo_Touroku.SelectedItem)) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Function IsSyahukuEditting() As Boolean
        If (Not syahukuEditting AndAlso ied_SNengetsu_Syahuku.DominicalDate.Equals(String.Empty) _
            AndAlso ied_ENengetsu_Syahuku.DominicalDate.Equals(String.Empty) _
            AndAlso icmb_HokensyaNo_Syahuku.Text.Equals(String.Empty) _
            AndAlso Convert.ToDouble(inm_Keigenritsu.Value) = 0 _
            AndAlso imsk_Bikou.Text.Equals(String.Empty)) Then
            Return False
        Else
            Return True
        End If
    End Function


    ''' <summary>
    ''' Runs only when the grid itself has focus, so row changes caused by code while focus is
    ''' elsewhere pass without prompting.
    ''' </summary>
    Private Sub spr_HokenList_RowValidating(ByVal sender As Object, _
                                ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        If Not Me.ActiveControl Is Nothing Then
            If Me.ActiveControl.Name = spr_HokenList.Name Then
                ' A negative row index moves focus to btn_Down instead of validating a row.
                If e.RowIndex < 0 Then ''' 行選択ボタンは行が０行の時にフォーカス移動する
                    Me.ActiveControl = btn_Down
                Else
                    ' In reference mode there are no edits to lose, so the row change is allowed
                    ' after resetting the section.
                    If strIsRef Then ' 参照モードである場合
                        SetUserInsuranceDefaultMode()
                        Return
                    End If
                    If userInsurancesEditting Then
                        ' Yes discards the pending edits by restoring default mode; any other
                        ' answer cancels the row change and keeps the edits.
                        If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                            SetUserInsuranceDefaultMode()
                            ' エラーがない場合行選択を可能にする
                            Dim selectedRow = e.RowIndex
                            ' Selection is rebuilt on the row index carried by the event, with the
                            ' first cell selected as well.
                            spr_HokenList.ClearSelection()
                            spr_HokenList.Rows(selectedRow).Selected = True
                            spr_HokenList.Rows(selectedRow).Cells(0).Selected = True

                            '2019/3/29（ID:4139）
                            If selectedRow <= 0 Then
                                '削除ボタンを使用可能にする
                                btn_Delete.Enabled = True
                            Else
                                ' The delete button ends up enabled only when that row index is 0.
                                btn_Delete.Enabled = False
                            End If
                        Else
                            ' Setting Cancel keeps the current row, so the user stays on the
                            ' unsaved data.
                            e.Cancel = True
                        End If
                    Else
                        ' With no pending edits the section is simply reset and the row change
                        ' goes ahead.
                        SetUserInsuranceDefaultMode()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Follows the same flow as spr_HokenList_RowValidating for the care-state grid. Here the up
    ''' and delete buttons follow whether the grid has any rows, not which row is selected.
    ''' </summary>
    Private Sub spr_KaigoList_RowValidating(ByVal sender As Object, _
                            ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs)
        If Not Me.ActiveControl Is Nothing Then
            If Me.ActiveControl.Name = spr_KaigoList.Name Then
                If e.RowIndex < 0 Then
                    Me.ActiveControl = btn_Down2
                Else
                    If strIsRef Then ' 参照モードである場合
                        SetUserCareDefaultMode()
                        Return
                    End If
                    If userCareStateEditting Then
                        If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                            SetUserCareDefaultMode()
                            ' RowCount is read after SetUserCareDefaultMode, so both buttons
                            ' reflect the grid as it stands after the reset.
                            If Me.spr_KaigoList.RowCount > 0 Then
                                Me.btn_Up2.Enabled = True
                                Me.btn_Delete2.Enabled = True
                            Else
                                Me.btn_Up2.Enabled = False
                                Me.btn_Delete2.Enabled = False
                            End If
                            spr_KaigoList.ClearSelection()
                            spr_KaigoList.Rows(e.RowIndex).Selected = True
                            spr_KaigoList.Rows(e.RowIndex).Cells(0).Selected = True
                        Else
                            e.Cancel = True
                            Return
                        End If
                    Else
                        SetUserCareDefaultMode()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard for the public-expense grid. After a confirmed discard, IsRecentService decides
    ''' whether btn_Delete3 is enabled for the selected row.
    ''' </summary>
    Private Sub spr_KouhiList_RowValidating(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_KouhiList.RowValidating
        If Not Me.ActiveControl Is Nothing Then
            If Me.ActiveControl.Name = spr_KouhiList.Name Then
                If e.RowIndex < 0 Then
                    Me.ActiveControl = btn_Down3
                Else
                    If strIsRef Then ' 参照モードである場合
                        SetUserPublicExpenseDefaultMode()
                        Return
                    End If
                    If userPublicExpenseEditting Then
                        If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                            SetUserPublicExpenseDefaultMode()
                            Dim selectedRow = e.RowIndex
                            spr_KouhiList.ClearSelection()
                            spr_KouhiList.Rows(selectedRow).Selected = True
                            spr_KouhiList.Rows(selectedRow).Cells(0).Selected = True
                            '2019/3/29（ID:4139）
                            If IsRecentService(selectedRow) Then
                                btn_Delete3.Enabled = True
                            Else
                                btn_Delete3.Enabled = False
                            End If
                        Else
                            e.Cancel = True
                            Return
                        End If
                    Else
                        SetUserPublicExpenseDefaultMode()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard for the cost grid; btn_Delete4 is enabled only when the selected row index is 0.
    ''' </summary>
    Private Sub spr_FutanList_RowValidating(ByVal sender As Object, _
                                            ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_FutanList.RowValidating
        If Not Me.ActiveControl Is Nothing Then
            If Me.ActiveControl.Name = spr_FutanList.Name Then
                If e.RowIndex < 0 Then
                    Me.ActiveControl = btn_Down4
                Else
                    If strIsRef Then ' 参照モードである場合
                        SetUserCostDefaultMode()
                        Return
                    End If
                    If userCostEditting Then
                        If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                            SetUserCostDefaultMode()
                            Dim selectedRow = e.RowIndex
                            spr_FutanList.ClearSelection()
                            spr_FutanList.Rows(selectedRow).Selected = True
                            spr_FutanList.Rows(selectedRow).Cells(0).Selected = True
                            '2019/3/29（ID:4139）
                            If selectedRow <= 0 Then
                                btn_Delete4.Enabled = True
                            Else
                                btn_Delete4.Enabled = False
                            End If
                        Else
                            e.Cancel = True
                            Return
                        End If
                    Else
                        SetUserCostDefaultMode()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard for the jusyochi grid. btn_Delete6 is first set from the row count, then
    ''' overwritten by the row-index test, so the later test decides its final state.
    ''' </summary>
    Private Sub spr_JusyochiList_RowValidating(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_JusyochiList.RowValidating
        If Not Me.ActiveControl Is Nothing Then
            If Me.ActiveControl.Name = spr_JusyochiList.Name Then
                If e.RowIndex < 0 Then
                    Me.ActiveControl = btn_Down6
                Else
                    If strIsRef Then ' 参照モードである場合
                        SetUserJusyochiDefaultMode()
                        Return
                    End If
                    If userJusyochiEditting Then
                        If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                            SetUserJusyochiDefaultMode()
                            If spr_JusyochiList.RowCount > 0 Then
                                btn_Up6.Enabled = True
                                btn_Delete6.Enabled = True
                            Else
                                btn_Up6.Enabled = False
                                btn_Delete6.Enabled = False
                            End If
                            Dim selectedRow = e.RowIndex
                            spr_JusyochiList.ClearSelection()
                            spr_JusyochiList.Rows(selectedRow).Selected = True
                            spr_JusyochiList.Rows(selectedRow).Cells(0).Selected = True
                            '2019/3/29（ID:4139）
                            If selectedRow <= 0 Then
                                btn_Delete6.Enabled = True
                            Else
                                btn_Delete6.Enabled = False
                            End If
                        Else
                            e.Cancel = True
                            Return
                        End If
                    Else
                        SetUserJusyochiDefaultMode()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard for the syahuku grid, using its own flag syahukuEditting; btn_Delete5 is enabled
    ''' only for row index 0.
    ''' </summary>
    Private Sub spr_SyahukuList_RowValidating(ByVal sender As Object, _
                                               ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_SyahukuList.RowValidating
        If Not Me.ActiveControl Is Nothing Then
            If Me.ActiveControl.Name = spr_SyahukuList.Name Then
                If e.RowIndex < 0 Then
                    Me.ActiveControl = btn_Down5
                Else
                    If strIsRef Then ' 参照モードである場合
                        SetSyahukuDefaultMode()
                        Return
                    End If
                    If syahukuEditting Then
                        If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                            SetSyahukuDefaultMode()
                            Dim selectedRow = e.RowIndex
                            spr_SyahukuList.ClearSelection()
                            spr_SyahukuList.Rows(selectedRow).Selected = True
                            spr_SyahukuList.Rows(selectedRow).Cells(0).Selected = True
                            '2019/3/29（ID:4139）
                            If selectedRow <= 0 Then
                                btn_Delete5.Enabled = True
                            Else
                                btn_Delete5.Enabled = False
                            End If
                        Else
                            e.Cancel = True
                            Return
                        End If
                    Else
                        SetSyahukuDefaultMode()
                    End If
                End If
            End If
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Moves focus from icmb_Name to tlb_Menu and back, so icmb_Name loses and regains focus and
    ''' its focus-change events run again.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        Me.ActiveControl = icmb_Name
        Me.ActiveControl.Focus()
        Me.ActiveControl = tlb_Menu
        Me.ActiveControl.Focus()
        Me.ActiveControl = icmb_Name
        Me.ActiveControl.Focus()
    End Sub

    ''' <summary>
    ''' Clone copies only the columns, so each row is imported in turn. listViewData becomes a
    ''' separate copy that later changes to dataTable do not touch; an empty table gives an empty
    ''' copy with the same columns.
    ''' </summary>
    Private Sub icmb_Name_Datachanged(ByVal dataTable As System.Data.DataTable) Handles icmb_Name.Datachanged
        listViewData = dataTable.Clone
        For i As Integer = 0 To dataTable.Rows.Count - 1
            listViewData.ImportRow(dataTable.Rows(i))
        Next
    End Sub

    ''' <summary>
    ''' Refreshes the manual submenu's items each time the dropdown is about to open.
    ''' </summary>
    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs)
        UI.Hlp.SetFormHelp.SetSubItem(mnu_Manual)
    End Sub

    ''' <summary>
    ''' Keeps rdo_Nothin and rdo_Tokurei opposite. Setting the other button raises its handler,
    ''' which writes back the value this button already has. Because an unchanged Checked value
    ''' raises no event, the exchange stops after one round.
    ''' </summary>
    Private Sub rdo_Nothin_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Nothin.CheckedChanged
        If rdo_Nothin.Checked = True Then
            rdo_Tokurei.Checked = False
        Else
            rdo_Tokurei.Checked = True
        End If
    End Sub

    Private Sub rdo_Tokurei_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Tokurei.CheckedChanged
        If rdo_Tokurei.Checked = True Then
            rdo_Nothin.Checked = False
        Else
            rdo_Nothin.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the day with the last day of the month only once the month text has two characters.
    ''' For example, "4" is ignored while typing, and "04" triggers GetDayOfEndOfMonth with the
    ''' current era and year text.
    ''' </summary>
    Private Sub idt_OwariNengatsu_SetDayOfEndOfMonth() Handles idt_OwariNengatsu.SetDayOfEndOfMonth

        Dim strGengou As String = idt_OwariNengatsu.Gengou.Text
        Dim strYear As String = idt_OwariNengatsu.Year.Text
        Dim strMonth As String = idt_OwariNengatsu.Month.Text

        If String.IsNullOrEmpty(strMonth) = False AndAlso Len(strMonth) = 2 Then
            Dim DayResult As Integer = idt_OwariNengatsu.GetDayOfEndOfMonth(strGengou, strYear, strMonth)
            idt_OwariNengatsu.Day.Text = DayResult.ToString()
        End If

    End Sub


    ''' <summary>
    ''' Clicking the form surface redisplays the name combo's list view.
    ''' </summary>
    Private Sub InsuranceLedgerControl_Click4(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        Me.icmb_Name.SetListViewDisplay()
    End Sub

    ''' <summary>
    ''' Message 161 with WParam 2 also redisplays the list view; every message, including this one,
    ''' is still passed to the base WndProc afterwards.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        If m.Msg = 161 AndAlso m.WParam.ToInt64 = 2 Then
            Me.icmb_Name.SetListViewDisplay()
        End If
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Walks the control tree depth-first and attaches AllControl_Click to every descendant, but
    ''' not to ctrl itself. Each call adds another handler, so calling it twice makes each click
    ''' fire twice.
    ''' </summary>
    Private Sub SetAll_Click(ByVal ctrl As Control)
        If ctrl.HasChildren = True Then
            For Each c As Control In ctrl.Controls
                SetAll_Click(c)
                AddHandler c.Click, AddressOf AllControl_Click
            Next
        End If
    End Sub

    Public Sub AllControl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Clicks on controls named "CmbBox" or "Button1" are skipped; any other attached control
        ' triggers the redisplay.
        If CType(sender, Control).Name <> "CmbBox" AndAlso CType(sender, Control).Name <> "Button1" Then
            Me.icmb_Name.SetListViewDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Mirrors SetAll_Click; each call removes one attached AllControl_Click per descendant.
    ''' </summary>
    Private Sub RemoveAll_Click(ByVal ctrl As Control)
        If ctrl.HasChildren = True Then
            For Each c As Control In ctrl.Controls
                RemoveAll_Click(c)
                RemoveHandler c.Click, AddressOf AllControl_Click
            Next
        End If
    End Sub

    ''' <summary>
    ''' A disabled combo always gets SystemColors.Control whatever color is passed. The cast to
    ''' ComboBox requires CustomComboBox to be a ComboBox at run time.
    ''' </summary>
    Private Sub SetComboBoxBackColor(ByVal color As System.Drawing.Color, ByVal ComboBox As CustomControl.CustomComboBox)
        If CType(ComboBox, Control).Enabled = True Then
            CType(ComboBox, ComboBox).BackColor = color
        Else
            CType(ComboBox, ComboBox).BackColor = SystemColors.Control
        End If
    End Sub

End Class
End Namespace
