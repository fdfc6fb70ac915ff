' A dialog that lists a user's public expense entries in a grid, lets the operator tick them, and
' writes the ticked ones back into the invoice's basic info. SetStyleInvoice has to run before the
' form loads, because Load and PublicExpense_CheckChanged read styleInvoice. SetStyleInvoice fills
' the grid and pre-ticks rows found in the basic info. Each cell click toggles a tick, and then
' PublicExpense_CheckChanged maps the first three ticked rows onto slots 1 to 3 of the
' beneficiary-number and rate boxes. The confirm button checks the ticked set against count and
' law-number rules, validates the enabled boxes, rebuilds the basic info's public expense list and
' closes.
Imports System.Windows.Forms
Imports Business.Ledger.MUser.TO

Namespace UI.Invoice
Public Class KohiInformationForm
    ''' <summary>
    ''' Supplies the basic info and the user's entry list. It is set only by SetStyleInvoice and is
    ''' dereferenced without a null check in Load, PublicExpense_CheckChanged and the confirm
    ''' button.
    ''' </summary>
    Dim styleInvoice As Business.Invoice.IStyleInvoice
    Dim upe As UserPublicExpense
    ''' <summary>
    ''' Stays False until Load has filled the control arrays. PublicExpense_CheckChanged exits while
    ''' it is False, so it never reads the arrays' empty slots.
    ''' </summary>
    Dim eventFlg As Boolean = False
    ''' <summary>
    ''' The array bound 3 gives indexes 0 to 3, but only 1 to 3 are filled. That way a slot index
    ''' equals the ordinal of the ticked row it serves.
    ''' </summary>
    Dim jukyuNoCtrl(3) As CustomControl.CustomTextBox
    Dim publicExpenseRateCtrl(3) As CustomControl.CustomNumber
    Dim selectedRowNumber As Integer = -1
    Dim keepedTopRow As Integer = 0
    ''' <summary>
    ''' The grid's own vertical scrollbar, found by SprList_ScrollBar_Load.
    ''' </summary>
    Dim spr_ListVsBar As VScrollBar

    Public Sub SetUserPubliccExpense(ByVal userPublicExpense As UserPublicExpense)
        upe = userPublicExpense
    End Sub
    Public Sub SetStyleInvoice(styleInvoice As Business.Invoice.IStyleInvoice)

        Try
            Me.styleInvoice = styleInvoice
            Dim bi As Business.Invoice.TO.BasicInfo = Me.styleInvoice.GetBasicInfo()

            Dim upel As IList = Me.styleInvoice.GetUserPublicExpenseList()

            ' Setting RowCount to 0 first drops any rows from an earlier call, so every row below
            ' starts with empty cells and an unticked column 0.
            spr_KohiSelect.RowCount = 0
            spr_KohiSelect.RowCount = upel.Count
            Dim cnt As Int16 = 1

            For i As Integer = 0 To upel.Count - 1
                Dim up As UserPublicExpense = upel(i)
                spr_KohiSelect.Rows(i).Cells(1).Value = up.GetPublicExpense().GetLawNo()
                spr_KohiSelect.Rows(i).Cells(2).Value = up.GetPublicExpense().GetName()
                spr_KohiSelect.Rows(i).Cells(3).Value = up.GetDefrayerNo()
                spr_KohiSelect.Rows(i).Cells(4).Value = up.GetBeneficiaryNo()
                ' The benefit rate is held as a whole percent. For example, 90 becomes 0.9, which
                ' the "##0%" format shows as "90%".
                spr_KohiSelect.Rows(i).Cells(5).Value = Format(up.GetBenefitRate() / 100, "##0%")
                spr_KohiSelect.Rows(i).Cells(6).Value = up.GetOwnBurdenAmount()
                ' Cell 7 carries the entry object itself. PublicExpense_CheckChanged and the
                ' confirm button cast it back instead of rebuilding it from the visible cells.
                spr_KohiSelect.Rows(i).Cells(7).Value = up 'Hidden


                ' A match on law and defrayer number ticks the row, and cnt grows by one per
                ' match. Later rows are therefore compared only with slots from cnt on. With slots
                ' 1=A and 2=B and rows ordered B, A: B matches slot 2 and cnt becomes 2, then A is
                ' checked against slots 2 and 3 only and stays unticked.
                For j As Int16 = cnt To 3
                    If bi.GetLawNo(j) = up.GetPublicExpense().GetLawNo AndAlso bi.GetDefrayerNo(j) = up.GetDefrayerNo Then

                        spr_KohiSelect.Rows(i).Cells(0).Value = True
                        cnt += 1
                        Exit For
                    End If

                Next

            Next

            ' SelectedRows is read only when the grid has rows.
            If spr_KohiSelect.RowCount > 0 Then
                selectedRowNumber = spr_KohiSelect.SelectedRows(0).Index
                keepedTopRow = 0
            End If

            ' An empty law number in slot 1 clears and disables all six boxes. If Load runs
            ' afterwards, its call to PublicExpense_CheckChanged recomputes Enabled from the
            ' ticks.
            If bi.GetLawNo(1) = "" Then
                ied_KohiJukyuNo1.Enabled = False
                ied_KohiJukyuNo2.Enabled = False
                ied_KohiJukyuNo3.Enabled = False
                inm_KRCKohi1.Enabled = False
                inm_KRCKohi2.Enabled = False
                inm_KRCKohi3.Enabled = False

                ied_KohiJukyuNo1.Text = ""
                ied_KohiJukyuNo2.Text = ""
                ied_KohiJukyuNo3.Text = ""

                inm_KRCKohi1.Text = ""
                inm_KRCKohi2.Text = ""
                inm_KRCKohi3.Text = ""

            End If

        Catch ex As InvalidDataException

            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    Private Sub btn_Kakutei_Click(sender As Object, e As EventArgs) Handles btn_Kakutei.Click

        ied_KohiJukyuNo1.BackColor = Color.White
        ied_KohiJukyuNo2.BackColor = Color.White
        ied_KohiJukyuNo3.BackColor = Color.White

        inm_KRCKohi1.BackColor = Color.White
        inm_KRCKohi2.BackColor = Color.White
        inm_KRCKohi3.BackColor = Color.White


        Try

            Dim bi As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo()
            Dim existTwelve As Boolean = False
            Dim existTwelveOrFiftyFour As Boolean = False
            Dim publicExpenseNum As Integer = 0
            Dim lifeInsuranceCount As Integer = 0
            ' The first pass only counts. It counts every ticked row, counts ticked rows with law
            ' number "12" separately, and records whether any ticked row has law "12" or "54".
            For i As Integer = 0 To spr_KohiSelect.RowCount - 1
                If CBool(spr_KohiSelect.Rows(i).Cells(0).Value) Then
                    publicExpenseNum += 1
                    If spr_KohiSelect.Rows(i).Cells(1).Value.Equals("12") Then
                        existTwelve = True
                        lifeInsuranceCount = lifeInsuranceCount + 1
                    End If
                    If spr_KohiSelect.Rows(i).Cells(1).Value.Equals("12") _
                        OrElse spr_KohiSelect.Rows(i).Cells(1).Value.Equals("54") Then
                        existTwelveOrFiftyFour = True
                    End If
                End If
                ' This test sits inside the loop, so the dialog appears on the first row that
                ' pushes the count past the maximum. The method returns only on OK. Any other
                ' answer lets the loop go on, asks again on each later row, and lets the save
                ' continue.
                If publicExpenseNum > Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount Then

                    If MessageBoxViewer.ShowDialog("WKN028") = DialogResult.OK Then
                        Exit Sub
                    End If

                End If
            Next


            ' For style numbers 03, 14, 31 and 10, a life-insurance user may have either law 12 or
            ' 54 ticked. For every other style, law 12 is required.
            If bi.GetStyleNo.Equals("03") _
            OrElse bi.GetStyleNo.Equals("14") _
            OrElse bi.GetStyleNo.Equals("31") OrElse bi.GetStyleNo.Equals("10") Then

                If bi.GetUser().IsLifeInsurance AndAlso (existTwelveOrFiftyFour = False) Then

                    If MessageBoxViewer.ShowDialog("WK0030") = DialogResult.OK Then
                        spr_KohiSelect.Focus()
                        Exit Sub
                    End If

                End If
            Else
                If bi.GetUser().IsLifeInsurance AndAlso (existTwelve = False) Then

                    If MessageBoxViewer.ShowDialog("WKN040") = DialogResult.OK Then
                        spr_KohiSelect.Focus()
                        Exit Sub
                    End If

                End If
            End If
            If bi.GetUser().IsLifeInsurance AndAlso (lifeInsuranceCount > 2) Then

                If MessageBoxViewer.ShowDialog("WKN080") = DialogResult.OK Then
                    Exit Sub
                End If

            End If
            ' This repeats the count limit from the test above, but without the life-insurance
            ' condition. Three or more ticked law-12 rows stop the save for any user once OK is
            ' chosen.
            If (lifeInsuranceCount >= 3) Then

                If MessageBoxViewer.ShowDialog("WKN080") = DialogResult.OK Then
                    Exit Sub
                End If

            End If

            ' The existing entries are removed first. The ticked rows are then added back in grid
            ' order, so the stored order follows the grid.
            bi.RemoveBasicPublicExpense()
            publicExpenseNum = 0
            For i As Integer = 0 To spr_KohiSelect.RowCount - 1

                If CBool(spr_KohiSelect.Rows(i).Cells(0).Value) Then
                    'チェックしている（適用する）場合
                    publicExpenseNum += 1
                    Dim up As UserPublicExpense = CType(spr_KohiSelect.Rows(i).Cells(7).Value, UserPublicExpense)
                    Dim jukyuNo As String
                    Dim publicExpenseRate As Short
                    ' The nth ticked row uses slot n, the same mapping PublicExpense_CheckChanged
                    ' applied. An enabled box supplies the value; otherwise the entry's stored
                    ' value is used.
                    If jukyuNoCtrl(publicExpenseNum).Enabled Then
                        jukyuNo = jukyuNoCtrl(publicExpenseNum).Text
                    Else
                        jukyuNo = up.GetBeneficiaryNo()
                    End If
                    If publicExpenseRateCtrl(publicExpenseNum).Enabled Then
                        publicExpenseRate = publicExpenseRateCtrl(publicExpenseNum).Value
                    Else
                        publicExpenseRate = up.GetBenefitRate()
                    End If

                    ' Every enabled box is checked on each ticked row, not only the box for this
                    ' row's slot.
                    If ied_KohiJukyuNo1.Enabled Then
                        UIDataValidator.CheckRequire(ied_KohiJukyuNo1)
                        InvoiceDataValidator.CheckEdit(ied_KohiJukyuNo1)
                    End If
                    If ied_KohiJukyuNo2.Enabled Then
                        UIDataValidator.CheckRequire(ied_KohiJukyuNo2)
                        InvoiceDataValidator.CheckEdit(ied_KohiJukyuNo2)
                    End If
                    If ied_KohiJukyuNo3.Enabled Then
                        UIDataValidator.CheckRequire(ied_KohiJukyuNo3)
                        InvoiceDataValidator.CheckEdit(ied_KohiJukyuNo3)
                    End If

                    If inm_KRCKohi1.Enabled Then
                        UIDataValidator.CheckRequire(inm_KRCKohi1)
                        ' The rate boxes are checked with the bounds 1 and 100 and the message
                        ' code WKN068.
                        UIDataValidator.CheckRange(Me.inm_KRCKohi1, 1, 100, "WKN068")
                    End If


                    If inm_KRCKohi2.Enabled Then
                        UIDataValidator.CheckRequire(inm_KRCKohi2)
                        UIDataValidator.CheckRange(Me.inm_KRCKohi2, 1, 100, "WKN068")
                    End If

                    If inm_KRCKohi3.Enabled Then
                        UIDataValidator.CheckRequire(inm_KRCKohi3)
                        UIDataValidator.CheckRange(Me.inm_KRCKohi3, 1, 100, "WKN068")
                    End If
                    Dim bpe As New Business.Invoice.TO.BasicPublicExpense(up.GetPublicExpense().GetLawNo(),
                                                                             up.GetDefrayerNo(),
                                                                             jukyuNo,
                                                                             publicExpenseRate,
                                                                             up.GetOwnBurdenAmount())
                    bi.AddBasicPublicExpense(bpe)



                    ' SetBasicInfo runs inside the tick branch. When no row is ticked, the list
                    ' has been cleared but SetBasicInfo is never called.
                    styleInvoice.SetBasicInfo(bi)
                End If

            Next

            ' The form closes only when every row has gone through without an exception. The catch
            ' blocks leave it open with the offending control focused.
            Close()
        Catch ex As InvalidDataException

            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    Private Sub btn_Back_Click(sender As Object, e As EventArgs) Handles btn_Back.Click
        Close()
    End Sub

    ''' <summary>
    ''' The arrays are filled before eventFlg is set and before the direct
    ''' PublicExpense_CheckChanged call, because that method indexes them.
    ''' </summary>
    Private Sub KohiInfomationForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call SprList_ScrollBar_Load(spr_KohiSelect)
        ' This is added after the Handles-wired spr_KohiSelect_CellClick. On each click the toggle
        ' therefore runs first, and the slots are rebuilt from the new tick state.
        AddHandler Me.spr_KohiSelect.CellClick, AddressOf PublicExpense_CheckChanged
        jukyuNoCtrl(1) = ied_KohiJukyuNo1
        jukyuNoCtrl(2) = ied_KohiJukyuNo2
        jukyuNoCtrl(3) = ied_KohiJukyuNo3
        publicExpenseRateCtrl(1) = inm_KRCKohi1
        publicExpenseRateCtrl(2) = inm_KRCKohi2
        publicExpenseRateCtrl(3) = inm_KRCKohi3

        eventFlg = True
        PublicExpense_CheckChanged(sender, e)

        Dim bi As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo()

        ' PublicExpense_CheckChanged filled the enabled boxes from the grid rows. Here the values
        ' already saved in the basic info's slots overwrite them, so a reopened dialog shows what
        ' was stored.
        For i As Integer = 1 To 3
            If jukyuNoCtrl(i).Enabled Then
                jukyuNoCtrl(i).Text = bi.GetBeneficiaryNo(i)
            End If
            If publicExpenseRateCtrl(i).Enabled Then
                publicExpenseRateCtrl(i).Text = bi.GetBenefitRate(i)
            End If
        Next

        SetLblColor()

    End Sub

    Private Sub spr_KohiSelect_CellClick(ByVal sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_KohiSelect.CellClick

        ' Header clicks arrive with RowIndex -1 and are ignored. A click on any other cell moves
        ' selection to that row's tick cell, but only a click in column 0 flips the tick.
        If e.RowIndex <> -1 Then
            spr_KohiSelect.Rows(e.RowIndex).Cells(0).Selected = True
            Dim r As Integer = spr_KohiSelect.CurrentRow.Index
            If e.ColumnIndex = 0 Then
                If CBool(spr_KohiSelect.Rows(r).Cells(0).Value) Then
                    spr_KohiSelect.Rows(r).Cells(0).Value = False
                Else
                    spr_KohiSelect.Rows(r).Cells(0).Value = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each call resets all six boxes to disabled, cleared and white (rates to "0"), then walks the
    ''' ticked rows and gives slots to the first three. Later ticks get no slot here.
    ''' </summary>
    Private Sub PublicExpense_CheckChanged(sender As Object, e As EventArgs)
        If Not eventFlg Then
            Exit Sub
        End If
        For i As Integer = 1 To 3
            jukyuNoCtrl(i).Enabled = False
            jukyuNoCtrl(i).Text = ""
            jukyuNoCtrl(i).BackColor = Color.White
            publicExpenseRateCtrl(i).Enabled = False
            publicExpenseRateCtrl(i).Text = "0"
            publicExpenseRateCtrl(i).BackColor = Color.White
        Next

        Dim bi As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo()

        Dim upel As IList = styleInvoice.GetUserPublicExpenseList()
        Dim selected As Integer = 0

        ' The loop runs by the entry list's count and indexes grid rows with it. It relies on
        ' SetStyleInvoice having built one row per entry.
        For i As Integer = 0 To upel.Count - 1
            If CBool(spr_KohiSelect.Rows(i).Cells(0).Value) Then

                'チェック
                If selected < 3 Then
                    selected += 1
                    ' Only a law-12 row enables its slot's beneficiary-number box, which is filled
                    ' from cell 4.
                    If spr_KohiSelect.Rows(i).Cells(1).Value.Equals("12") Then
                        jukyuNoCtrl(selected).Enabled = True
                        jukyuNoCtrl(selected).Text = spr_KohiSelect.Rows(i).Cells(4).Value()
                    End If
                    ' The rate box is editable only when the insurance benefit rate is under 90
                    ' and the user is not life-insured. With a rate of 70 and ticked rows of law
                    ' 54 then 12, slot 1 gets only a rate box, and slot 2 gets both boxes.
                    If bi.GetInsureBenefitRate < 90 AndAlso Not bi.GetUser().IsLifeInsurance Then
                        publicExpenseRateCtrl(selected).Enabled = True
                        publicExpenseRateCtrl(selected).Text = CType(spr_KohiSelect.Rows(i).Cells(7).Value, UserPublicExpense).GetBenefitRate()
                    Else
                        publicExpenseRateCtrl(selected).Enabled = False
                    End If

                End If
            End If
            ' This runs once per grid row, so with an empty list the labels are not refreshed
            ' here. Load's own SetLblColor call covers the first display.
            SetLblColor()
        Next
    End Sub

    Private Sub inm_KRCKohi_KeyPress(sender As Object, e As KeyPressEventArgs) Handles inm_KRCKohi3.KeyPress, inm_KRCKohi2.KeyPress, inm_KRCKohi1.KeyPress
        Dim ch As String = e.KeyChar.ToString
        ' Minus and space keys are swallowed, so neither character reaches the boxes by typing.
        If (ch = "-") OrElse (ch = " ") Then
            e.Handled = True
        End If
    End Sub

    Private Sub ied_KohiJukyuNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ied_KohiJukyuNo3.KeyPress, ied_KohiJukyuNo2.KeyPress, ied_KohiJukyuNo1.KeyPress
        Dim ch As String = e.KeyChar.ToString
        If (ch = "-") OrElse (ch = " ") Then
            e.Handled = True
        End If
    End Sub

    Private Sub spr_KohiSelect_KeyDown(sender As Object, e As KeyEventArgs) Handles spr_KohiSelect.KeyDown
        ' Any V key press is marked handled, with or without modifiers.
        If e.KeyCode = Keys.V Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The grid's child controls are searched for its vertical scrollbar. Removing the handler
    ''' before adding it keeps a single subscription when this runs more than once.
    ''' </summary>
    Private Sub SprList_ScrollBar_Load(ByVal datagrid As DataGridView)
        Dim Control As Control
        For Each Control In datagrid.Controls
            If TypeOf Control Is VScrollBar Then
                spr_ListVsBar = CType(Control, VScrollBar)

                RemoveHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
                AddHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
                spr_ListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub
    Private Sub Spr_JigyosyoList_VsBar_VisibleChanged(sender As System.Object, e As System.EventArgs)
        ' The handler is detached while it runs, so Show() raising VisibleChanged again does not
        ' re-enter this method.
        RemoveHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
        ' When the grid hides the bar, it is placed against the right edge inside a one-pixel
        ' border, sized to the client height less both borders, and shown again. This keeps the
        ' bar visible at all times.
        If spr_ListVsBar.Visible = False Then
            Dim spr_ListBorder As Integer = 2
            spr_ListVsBar.Location = New Point(spr_KohiSelect.ClientRectangle.Width - spr_ListVsBar.Width - 1, 1)
            spr_ListVsBar.Size = New Size(spr_ListVsBar.Width, spr_KohiSelect.ClientRectangle.Height - spr_ListBorder)
            spr_ListVsBar.Show()
        End If
        AddHandler spr_ListVsBar.VisibleChanged, AddressOf Spr_JigyosyoList_VsBar_VisibleChanged
    End Sub


    Private Sub spr_KohiSelect_CellDoubleClick(ByVal sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_KohiSelect.CellDoubleClick
        ' A double click only moves the selection to the tick cell. Any toggling comes from the
        ' CellClick handlers.
        If e.RowIndex <> -1 Then
            spr_KohiSelect.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' A label gets a lime background and bold font when its box is enabled, and a light cyan
    ''' background and regular font when it is disabled. A new Font is created on every call.
    ''' </summary>
    Private Sub SetLblColor()

        If ied_KohiJukyuNo1.Enabled Then
            lbl_Kohi1.BackColor = Color.Lime
            lbl_Kohi1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_Kohi1.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Kohi1.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If ied_KohiJukyuNo2.Enabled Then
            lbl_Kohi2.BackColor = Color.Lime
            lbl_Kohi2.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_Kohi2.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Kohi2.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If ied_KohiJukyuNo3.Enabled Then
            lbl_Kohi3.BackColor = Color.Lime
            lbl_Kohi3.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_Kohi3.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Kohi3.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If inm_KRCKohi1.Enabled Then
            lbl_KyufuKohi1.BackColor = Color.Lime
            lbl_KyufuKohi1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_KyufuKohi1.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KyufuKohi1.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If inm_KRCKohi2.Enabled Then
            lbl_KyufuKohi2.BackColor = Color.Lime
            lbl_KyufuKohi2.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_KyufuKohi2.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KyufuKohi2.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If inm_KRCKohi3.Enabled Then
            lbl_KyufuKohi3.BackColor = Color.Lime
            lbl_KyufuKohi3.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_KyufuKohi3.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KyufuKohi3.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
    End Sub
End Class
End Namespace
