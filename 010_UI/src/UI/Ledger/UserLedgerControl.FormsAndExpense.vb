' Handles the events of the user ledger form's care-insurance form selection and public expense
' entry areas. Each form checkbox records its state in the user service through SetTargetForm.
' When nothing in grp_Youshiki is checked, it clears the division code, support office and date
' fields, refreshes enabled states through the two SetKyotakuServiceEnabled overloads, and shows
' lbl_MinyuryokuService when none of the nine form checkboxes is ticked. For public expenses,
' picking a law number in icmb_Select fills the benefit rate, validating the start month fills the
' end month from allPublicExpenses, and btn_Down3 runs CheckUserPublicExpenseData before adding or
' modifying a UserPublicExpense on currentUser. The flags strIsRef, userPublicExpenseEditting and
' userPublicExpenseUpdateing, shared across the handlers, decide whether required-field
' highlighting appears, which checks run and whether edits are marked as changed.
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MUser.TO.UserService
Imports Util.DateUtil
Imports Business

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements UI.IMenuClosingHandler


    ' 他モジュールの部品として参照されているかどうか

#Region "介護保険内容"
    ''' <summary>
    ''' Runs each time chk_Yoshiki6 toggles. The parameterless SetKyotakuServiceEnabled runs before
    ''' the possible field reset, and the service-based overload runs after it, so the second call
    ''' sees the cleared combos.
    ''' </summary>
    Private Sub chk_Yoshiki6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki6.CheckedChanged

        'チェックボックスのチェック有無をセット
        Me.currentUser.GetUserService.SetTargetForm(TargetForm.COMMUNITY_BASED, chk_Yoshiki6.Checked)

        Call SetKyotakuServiceEnabled()

        '第4表「介護」グループの全てのオプションが選択されていないかどうかをチェック
        Dim notSelected As Boolean = False
        ' The flag named notSelected becomes True as soon as one checked box is found, so the
        ' reset below runs only when no box in the group is checked; this handler skips
        ' chk_Yoshiki8, 9 and 10 while scanning, unlike the other three handlers.
        For Each Ctrl As Control In grp_Youshiki.Controls

            If Not IsNothing(Ctrl) Then
                If Not Ctrl.Name = Me.chk_Yoshiki8.Name AndAlso Not Ctrl.Name = Me.chk_Yoshiki9.Name AndAlso Not Ctrl.Name = Me.chk_Yoshiki10.Name Then
                    ' CType throws for a control that is not a CheckBox, so every other control
                    ' placed in grp_Youshiki must be a CheckBox.
                    Dim chk As CheckBox = CType(Ctrl, CheckBox)
                    If Not IsNothing(chk) AndAlso chk.Checked Then
                        notSelected = True
                        Exit For
                    End If
                End If
            End If
        Next

        ' With no option checked, the division code, support office, both dates and both era
        ' selectors return to their empty state; the era selectors go back to index 1, the same
        ' value every reset in this file uses.
        If Not notSelected Then
            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.DominicalDate = String.Empty
            idt_KeiyakuBi.DominicalDate = String.Empty
            idt_Nengappi.Gengou.SelectedIndex = 1
            idt_KeiyakuBi.Gengou.SelectedIndex = 1
        End If

        Call SetKyotakuServiceEnabled(currentUser.GetUserService)

        ' Recomputes the required-field styling of lbl_ShienJigyosyoNo from the division code,
        ' which may have just been cleared.
        Call icmb_KubunNo_ChangedMode()

        ' The "not entered" label is only maintained outside reference mode and appears only when
        ' all nine form checkboxes, including the benefit management sheet, are unchecked.
        If Not strIsRef Then
            If Not Me.chk_KyufuKanrihyo.Checked AndAlso _
               Not Me.chk_Yoshiki2.Checked AndAlso _
               Not Me.chk_Yoshiki3.Checked AndAlso _
               Not Me.chk_Yoshiki4.Checked AndAlso _
               Not Me.chk_Yoshiki5.Checked AndAlso _
               Not Me.chk_Yoshiki6.Checked AndAlso _
               Not Me.chk_Yoshiki8.Checked AndAlso _
               Not Me.chk_Yoshiki9.Checked AndAlso _
               Not Me.chk_Yoshiki10.Checked Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    Private Sub chk_Yoshiki8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki8.CheckedChanged

        'チェックボックスのチェック有無をセット
        Me.currentUser.GetUserService.SetTargetForm(TargetForm.FACILITY_ENTRY, chk_Yoshiki8.Checked)

        ' Both branches select rdo_Nothin and clear rdo_Tokurei, so toggling this form always
        ' resets the radio choice; only the enabled state of grp_NyusyosyaGroup follows the
        ' checkbox.
        If chk_Yoshiki8.Checked Then
            Me.grp_NyusyosyaGroup.Enabled = True
            rdo_Nothin.Checked = True
            rdo_Tokurei.Checked = False
        Else
            Me.grp_NyusyosyaGroup.Enabled = False
            rdo_Nothin.Checked = True
            rdo_Tokurei.Checked = False
        End If

        '第4表「介護」グループの全てのオプションが選択されていないかどうかをチェック
        Dim notSelected As Boolean = False
        ' Unlike the chk_Yoshiki6 handler, this scan includes chk_Yoshiki8, 9 and 10, so a tick on
        ' any of them is enough to keep the dependent fields.
        For Each Ctrl As Control In grp_Youshiki.Controls
            If Not IsNothing(Ctrl) Then
                Dim chk As CheckBox = CType(Ctrl, CheckBox)
                If Not IsNothing(chk) AndAlso chk.Checked Then
                    notSelected = True
                    Exit For
                End If
            End If
        Next

        If Not notSelected Then
            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.DominicalDate = String.Empty
            idt_KeiyakuBi.DominicalDate = String.Empty
            idt_Nengappi.Gengou.SelectedIndex = 1
            idt_KeiyakuBi.Gengou.SelectedIndex = 1
        End If

        If Not strIsRef Then
            If Not Me.chk_KyufuKanrihyo.Checked AndAlso _
               Not Me.chk_Yoshiki2.Checked AndAlso _
               Not Me.chk_Yoshiki3.Checked AndAlso _
               Not Me.chk_Yoshiki4.Checked AndAlso _
               Not Me.chk_Yoshiki5.Checked AndAlso _
               Not Me.chk_Yoshiki6.Checked AndAlso _
               Not Me.chk_Yoshiki8.Checked AndAlso _
               Not Me.chk_Yoshiki9.Checked AndAlso _
               Not Me.chk_Yoshiki10.Checked Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    Private Sub chk_Yoshiki9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki9.CheckedChanged

        'チェックボックスのチェック有無をセット
        Me.currentUser.GetUserService.SetTargetForm(TargetForm.SHORT_TERM_STAY, chk_Yoshiki9.Checked)

        '第4表「介護」グループの全てのオプションが選択されていないかどうかをチェック
        Dim notSelected As Boolean = False
        For Each Ctrl As Control In grp_Youshiki.Controls
            If Not IsNothing(Ctrl) Then
                Dim chk As CheckBox = CType(Ctrl, CheckBox)
                If Not IsNothing(chk) AndAlso chk.Checked Then
                    notSelected = True
                    Exit For
                End If
            End If
        Next

        If Not notSelected Then
            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.DominicalDate = String.Empty
            idt_KeiyakuBi.DominicalDate = String.Empty
            idt_Nengappi.Gengou.SelectedIndex = 1
            idt_KeiyakuBi.Gengou.SelectedIndex = 1
        End If

        ' Here both enable-state refreshes run after the reset, so each of them sees the cleared
        ' division code and office.
        Call SetKyotakuServiceEnabled()

        Call SetKyotakuServiceEnabled(currentUser.GetUserService)

        If Not strIsRef Then
            If Not Me.chk_KyufuKanrihyo.Checked AndAlso _
               Not Me.chk_Yoshiki2.Checked AndAlso _
               Not Me.chk_Yoshiki3.Checked AndAlso _
               Not Me.chk_Yoshiki4.Checked AndAlso _
               Not Me.chk_Yoshiki5.Checked AndAlso _
               Not Me.chk_Yoshiki6.Checked AndAlso _
               Not Me.chk_Yoshiki8.Checked AndAlso _
               Not Me.chk_Yoshiki9.Checked AndAlso _
               Not Me.chk_Yoshiki10.Checked Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    Private Sub chk_Yoshiki10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Yoshiki10.CheckedChanged

        'チェックボックスのチェック有無をセット
        Me.currentUser.GetUserService.SetTargetForm(TargetForm.REHABILITATION, chk_Yoshiki10.Checked)

        '第4表「介護」グループの全てのオプションが選択されていないかどうかをチェック
        Dim notSelected As Boolean = False
        For Each Ctrl As Control In grp_Youshiki.Controls
            If Not IsNothing(Ctrl) Then
                Dim chk As CheckBox = CType(Ctrl, CheckBox)
                If Not IsNothing(chk) AndAlso chk.Checked Then
                    notSelected = True
                    Exit For
                End If
            End If
        Next

        If Not notSelected Then
            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.DominicalDate = String.Empty
            idt_KeiyakuBi.DominicalDate = String.Empty
            idt_Nengappi.Gengou.SelectedIndex = 1
            idt_KeiyakuBi.Gengou.SelectedIndex = 1
        End If

        ' Same order as the chk_Yoshiki9 handler: both refreshes run after the optional reset.
        Call SetKyotakuServiceEnabled()

        Call SetKyotakuServiceEnabled(currentUser.GetUserService)

        If Not strIsRef Then
            If Not Me.chk_KyufuKanrihyo.Checked AndAlso _
               Not Me.chk_Yoshiki2.Checked AndAlso _
               Not Me.chk_Yoshiki3.Checked AndAlso _
               Not Me.chk_Yoshiki4.Checked AndAlso _
               Not Me.chk_Yoshiki5.Checked AndAlso _
               Not Me.chk_Yoshiki6.Checked AndAlso _
               Not Me.chk_Yoshiki8.Checked AndAlso _
               Not Me.chk_Yoshiki9.Checked AndAlso _
               Not Me.chk_Yoshiki10.Checked Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
        End If

    End Sub

    '第四表戻る事業所ボタン
    Private Sub btn_BackKaigo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_BackKaigo.Click

        ' Tab index 1 is the page the button label calls the office page.
        tab_Main.SelectedIndex = 1

    End Sub

    '第四表仮へボタン
    Private Sub btn_GoKouhi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_GoKouhi.Click

        ' Moves forward to tab index 3; btn_BackService on that page returns to index 2.
        tab_Main.SelectedIndex = 3

    End Sub

    Private Sub icmb_KubunNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KubunNo.KeyDown

        ' Delete clears the division code and locks the office combo. Only the planning date
        ' (idt_Nengappi) is cleared here; idt_KeiyakuBi keeps its value.
        If e.KeyCode = Keys.Delete Then

            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.Enabled = False
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.JapaneseDate = String.Empty
            idt_Nengappi.Gengou.SelectedIndex = 1

            '第4表「居宅介護支援」「介護予防支援」項目のグレージングを行う

            Call icmb_KubunNo_ChangedMode()

            '背景色を元に戻す
            Call SetComboBoxBackColor(Color.White, icmb_KubunNo)
            ' Both combos lose any pink error colour once their values are gone.
            Call SetComboBoxBackColor(Color.White, icmb_Jigyosyo)

        End If

    End Sub

    Private Sub icmb_Jigyosyo_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Jigyosyo.EnabledChanged

        ' The label is styled as required (lime, bold) only when the office combo becomes enabled
        ' outside reference mode; in every other case it gets the plain light-cyan style.
        If Not Me.strIsRef Then

            If Me.icmb_Jigyosyo.Enabled Then

                '必須項目の場合
                Me.lbl_ShienJigyosyoNo.BackColor = Color.Lime
                Me.lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

            Else

                '必須項目でない場合
                Me.lbl_ShienJigyosyoNo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75)

            End If

        Else

            '参照の時は必須表示なし
            Me.lbl_ShienJigyosyoNo.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75)

        End If

    End Sub

    Private Sub icmb_KubunNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_KubunNo.SelectedIndexChanged

        '区分コードにコンボボックスが選択されていない場合
        If icmb_KubunNo.SelectedIndex < 1 Then

            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.Enabled = False
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.JapaneseDate = String.Empty
            idt_Nengappi.Gengou.SelectedIndex = 1

            '第4表「居宅介護支援」「介護予防支援」項目のグレージングを行う

            Call icmb_KubunNo_ChangedMode()

            '背景色を元に戻す
            Call SetComboBoxBackColor(Color.White, icmb_KubunNo)
            Call SetComboBoxBackColor(Color.White, icmb_Jigyosyo)

        Else

            ' For a real division code, the service-based enable refresh runs first so that
            ' icmb_Jigyosyo.Enabled is current before icmb_KubunNo_ChangedMode reads it.
            Call SetKyotakuServiceEnabled(currentUser.GetUserService)

            Call icmb_KubunNo_ChangedMode()

        End If

    End Sub

    Private Sub icmb_Jigyosyo_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Jigyosyo.SelectedIndexChanged

        '第4表「居宅介護支援」「介護予防支援」項目のグレージングを行う
        If icmb_Jigyosyo.SelectedIndex >= 0 Then

            Call SetKyotakuServiceEnabled(currentUser.GetUserService)

        End If

    End Sub

    ''' <summary>
    ''' Decides the style of lbl_ShienJigyosyoNo from the selected division code. With no selection
    ''' or index 0, or with code "2", it is never required. For any other code it is required only
    ''' outside reference mode while icmb_Jigyosyo is enabled.
    ''' </summary>
    Private Sub icmb_KubunNo_ChangedMode()

        '区分コードに空白が選択された場合、支援事業所番号を必須にしない
        If icmb_KubunNo.SelectedIndex <= 0 Then

            lbl_ShienJigyosyoNo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75)

        ElseIf CType(icmb_KubunNo.SubItems(icmb_KubunNo.SelectedIndex), CodeName).GetCode.Equals("2") Then
            'グループホーム時は必須としない

            lbl_ShienJigyosyoNo.BackColor = Color.FromArgb(192, 255, 255)
            lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75)

        Else

            If Not Me.strIsRef Then
                '下記以外は必須にする
                If Me.icmb_Jigyosyo.Enabled Then

                    '必須項目の場合
                    Me.lbl_ShienJigyosyoNo.BackColor = Color.Lime
                    Me.lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Else

                    '必須項目でない場合
                    Me.lbl_ShienJigyosyoNo.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75)

                End If
            Else

                '参照の時は必須表示無し
                Me.lbl_ShienJigyosyoNo.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ShienJigyosyoNo.Font = New Font("ＭＳ ゴシック", 9.75)

            End If

        End If

    End Sub

#End Region

#Region "第四表仮Bの一部内容"
    '第四表仮戻るサービスボタン
    Private Sub btn_BackService_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_BackService.Click

        ' Tab index 2 is the page that btn_GoKouhi leaves from.
        Me.tab_Main.SelectedIndex = 2

    End Sub

    '第四表仮へ負担額ボタン
    Private Sub btn_GoFutan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_GoFutan.Click

        ' Tab index 4 is the page the button label calls the burden amount page.
        Me.tab_Main.SelectedIndex = 4

    End Sub

    Private Sub icmb_Select_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Select.KeyDown

        ' Delete clears the whole public expense input area through ClearUserPublicExpenseData,
        ' not just the combo.
        If e.KeyCode = Keys.Delete Then

            '必須をおろし、項目を初期化し、無効にする
            ClearUserPublicExpenseData()

        End If

    End Sub

    Private Sub icmb_Select_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Select.SelectedIndexChanged

        ' An index below 1 (blank first entry or no selection) wipes every dependent field and
        ' always marks the input as changed. A real selection marks it only when
        ' userPublicExpenseUpdateing is False.
        If icmb_Select.SelectedIndex < 1 Then

            'エラーになった項目を全て無効にする
            Call SetUserPublicExpenseAllControlBackColor(Color.White)

            '項目を初期化
            Me.idt_SToshitsuki.DominicalDate = String.Empty
            Me.idt_EToshitsuki.DominicalDate = String.Empty
            Me.idt_SToshitsuki.Gengou.SelectedIndex = 1
            Me.idt_EToshitsuki.Gengou.SelectedIndex = 1
            Me.ied_FutansyaNo.Text = String.Empty
            Me.ied_JukyusyaNo.Text = String.Empty
            Me.lbl_Kyufuritsu2.Text = String.Empty
            Me.inm_HonninFutangaku.Text = String.Empty

            '内容が変更されたフラグを立てる
            Call setUserPublicExpenseIetmChangedMode()

        Else
            'エラーになった項目を全て無効にする
            Call SetUserPublicExpenseAllControlBackColor(Color.White)

            '選択している公費のオブジェクトを取得
            Dim selectedExpense As PublicExpense = GetSelectedPublicExpense()

            '給付率をセット
            Me.lbl_Kyufuritsu2.Text = CStr(selectedExpense.GetBenefitsRate)

            ' The own-burden amount is editable only for expenses flagged IsBurden; otherwise it
            ' is locked and emptied so a stale amount cannot be saved.
            If selectedExpense.IsBurden Then
                '登録者の御負担額を有効にする
                Me.inm_HonninFutangaku.Enabled = True
            Else
                '登録者の御負担額を無効にし、値をクリアする
                Me.inm_HonninFutangaku.Enabled = False
                Me.inm_HonninFutangaku.Text = String.Empty
            End If

            '項目を初期化
            Me.ied_FutansyaNo.Text = String.Empty
            Me.ied_JukyusyaNo.Text = String.Empty

            If Not userPublicExpenseUpdateing Then
                '内容が変更されたフラグを立てる
                Call setUserPublicExpenseIetmChangedMode()
            End If
        End If

    End Sub

    Private Sub idt_SToshitsuki_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles idt_SToshitsuki.Validated

        ' Runs only while adding (not editing), with a law number chosen and a start month
        ' entered.
        If (Not userPublicExpenseEditting) AndAlso _
            (Not icmb_Select.Text.Equals(String.Empty)) AndAlso _
            (Not idt_SToshitsuki.DominicalDate.Equals("")) Then

            '区分を選択し、且つ、受給開始年月が設定されている場合

            '選択している公費の法制番号が公費マスタの法制番号を一致する場合
            '受給者年月、給付率をコントロールの項目に設定する
            Dim selectedExpense As PublicExpense = Me.GetSelectedPublicExpense

            ' Several master entries can share a law number with different validity periods. The
            ' first one whose period contains the entered start month supplies the end month, rate
            ' and burden setting; Exit For in both branches stops the search after it.
            For Each ps As Business.Master.TO.PublicExpense In allPublicExpenses
                If selectedExpense.GetLawNo.Equals(ps.GetLawNo) Then
                    Dim startMonth As String = ps.GetStartMonth
                    Dim endMonth As String = ps.GetEndMonth

                    Dim SToshitsuki As String = Util.DateUtil.ToDominicalMonth(idt_SToshitsuki.JapaneseDate)
                    ' Months are compared as strings, which orders correctly for six-digit
                    ' year-month values: with a start of 201204 and a master period of 201004 to
                    ' 201503, both comparisons are >= 0, so the entry matches.
                    If SToshitsuki.CompareTo(startMonth) >= 0 AndAlso endMonth.CompareTo(SToshitsuki) >= 0 Then
                        ' The end month is filled from the matched entry's end month via
                        ' ToNumberDate, keeping its first six characters.
                        Me.idt_EToshitsuki.DominicalDate = Util.DateUtil.ToNumberDate(endMonth).ToString.Substring(0, 6)
                        Me.lbl_Kyufuritsu2.Text = ps.GetBenefitsRate

                        If ps.IsBurden Then
                            Me.inm_HonninFutangaku.Enabled = True
                            Exit For
                        Else
                            Me.inm_HonninFutangaku.Enabled = False
                            Me.inm_HonninFutangaku.Text = String.Empty
                            Exit For
                        End If

                    End If

                End If
            Next

        End If

    End Sub

    ''' <summary>
    ''' Date and number edits mark the expense as changed only while userPublicExpenseUpdateing is
    ''' False.
    ''' </summary>
    Private Sub idt_SToshitsuki_DateChanged() Handles idt_SToshitsuki.DateChanged
        '項目の内容が変更されたフラグを立てる
        If Not userPublicExpenseUpdateing Then
            Call setUserPublicExpenseIetmChangedMode()
        End If
    End Sub

    Private Sub idt_EToshitsuki_DateChanged() Handles idt_EToshitsuki.DateChanged
        '項目の内容が変更されたフラグを立てる
        If Not userPublicExpenseUpdateing Then
            Call setUserPublicExpenseIetmChangedMode()
        End If
    End Sub

    Private Sub ied_FutansyaNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_FutansyaNo.TextChanged
        '項目の内容が変更されたフラグを立てる
        If Not userPublicExpenseUpdateing Then
            Call setUserPublicExpenseIetmChangedMode()
        End If
    End Sub

    '選択している公費のオブジェクトを取得する
    Private Function GetSelectedPublicExpense() As PublicExpense

        ' Requires a selection in icmb_Select, since SubItems is read at SelectedIndex; SubItems
        ' holds PublicExpense objects in step with the combo's items.
        Return CType(Me.icmb_Select.SubItems(Me.icmb_Select.SelectedIndex), PublicExpense)

    End Function

    ''' <summary>
    ''' Returns True when some master entry with the selected law number has a period containing the
    ''' month in idt_SToshitsuki. expenseStartMonth receives the start month of the last same-law
    ''' entry examined, or keeps the caller's value if no entry has that law number.
    ''' </summary>
    Private Function IsSelctedPublicExpenseRange(ByVal lowNo As String, ByVal startmonth As String, ByRef expenseStartMonth As String) As Boolean

        '選択している公費
        Dim selectedExpense As PublicExpense = Me.GetSelectedPublicExpense

        For Each ps As PublicExpense In Me.allPublicExpenses

            'リサイクラビリティのためComboコントロールのTextに依存する実装を排除
            If selectedExpense.GetLawNo.Equals(ps.GetLawNo) Then
                Dim SToshitsuki As String = Util.DateUtil.ToDominicalMonth(idt_SToshitsuki.JapaneseDate)
                expenseStartMonth = ps.GetStartMonth
                If SToshitsuki.CompareTo(ps.GetStartMonth) >= 0 AndAlso ps.GetEndMonth.CompareTo(SToshitsuki) >= 0 Then
                    Return True
                End If
            End If

        Next

        Return False

    End Function

    Private Function GetSelectedUserPublicExpense() As UserPublicExpense

        ' Reads the UserPublicExpense object stored in column 7 of the current list row, so a row
        ' must be current.
        Dim selectedIndex As Integer = spr_KouhiList.CurrentRow.Index
        Return CType(spr_KouhiList.Rows(selectedIndex).Cells.Item(7).Value, UserPublicExpense)

    End Function

    ''' <summary>
    ''' Runs the input checks in a fixed order. The explicit checks below colour the offending
    ''' control pink and throw InvalidDataException with a message code and that control.
    ''' btn_Down3_Click catches it, shows the message and moves focus to the control.
    ''' </summary>
    Private Sub CheckUserPublicExpenseData()

        'エラーになった項目を全て無効にする
        Call SetUserPublicExpenseAllControlBackColor(Color.White)

        'チェック1:法制番号が選択されているか  初期表示状態で未選択なので項目のみのチェックを行う
        Call UI.UIDataValidator.CheckFirstSpeceRequire(Me.icmb_Select)

        '背景を標準にする
        Call SetComboBoxBackColor(Color.White, Me.icmb_Select)

        'チェック2:受給開始年月が入力されているか
        Call UI.UIDataValidator.CheckRequire(Me.idt_SToshitsuki)

        'チェック3:受給終了年月が入力されているか
        Call UI.UIDataValidator.CheckRequire(Me.idt_EToshitsuki)

        'チェック4:負担者番号が入力されているか
        Call UI.UIDataValidator.CheckRequire(Me.ied_FutansyaNo)

        'チェック5:受給者番号が入力されているか
        Call UI.UIDataValidator.CheckRequire(Me.ied_JukyusyaNo)

        'チェック11:負担者番号の整合性 (半角かどうか)
        Call UI.UIDataValidator.CheckContainHalfSpace(Me.ied_FutansyaNo)

        'チェック11:負受給者番号の整合性 (半角かどうか)
        Call UI.UIDataValidator.CheckContainHalfSpace(Me.ied_JukyusyaNo)

        'チェック7:負担者番号の桁数の整合性
        Call UI.UIDataValidator.CheckDigitNumber(Me.ied_FutansyaNo, 8)

        'チェック8:受給者番号の桁数の整合性
        Call UI.UIDataValidator.CheckDigitNumber(Me.ied_JukyusyaNo, 7)

        'チェック9:公費資格終了日の上限チェック
        Call UI.UIDataValidator.CheckEndRange201504(idt_EToshitsuki, "201504")

        'チェック6:受給開始年月＜＝受給終了年月
        Call UI.UIDataValidator.CheckRange(idt_SToshitsuki, idt_EToshitsuki, _
                New String() {"終了年月", "開始年月"})

        '選択している公費
        Dim selectedExpense As PublicExpense = GetSelectedPublicExpense()

        ' The start month is converted once here and reused by the range and life-insurance checks
        ' below.
        Dim selectedStartMonth As String = Util.DateUtil.ToDominicalMonth(idt_SToshitsuki.JapaneseDate)

        'チェック10:公費管理表期間設定時の入力チェック

        Dim ps2StartMotnh As String = String.Empty
        ' The start month must fall inside some master period for the selected law number.
        ' Otherwise WK0016 reports the start month returned through ps2StartMotnh, in Japanese
        ' calendar form.
        If Not IsSelctedPublicExpenseRange(selectedExpense.GetLawNo, selectedStartMonth, ps2StartMotnh) Then
            Me.idt_SToshitsuki.ComboColor = Color.Pink
            Throw New InvalidDataException("WK0016", New String() {Util.DateUtil.ToJapaneseMonth(ps2StartMotnh)}, Me.idt_SToshitsuki)
        End If

        ' For a user with IsLifeInsurance, the master entry covering the start month must have
        ' IsOnlyLifeInsuranceWithPublicExpense set; otherwise both dates turn pink and WKN125 is
        ' raised.
        For Each ps As PublicExpense In allPublicExpenses
            If selectedExpense.GetLawNo.Equals(ps.GetLawNo) AndAlso _
               selectedStartMonth.CompareTo(ps.GetStartMonth) >= 0 AndAlso _
               ps.GetEndMonth.CompareTo(selectedStartMonth) >= 0 AndAlso _
               Me.currentUser.IsLifeInsurance AndAlso Not ps.IsOnlyLifeInsuranceWithPublicExpense Then

                Me.idt_SToshitsuki.ComboColor = Color.Pink
                Me.idt_EToshitsuki.ComboColor = Color.Pink
                Throw New InvalidDataException("WKN125", Me.idt_SToshitsuki)
            End If
        Next

        ' The defrayer number must begin with the law number: for law "12", "12345678" passes and
        ' "21345678" fails with WKN023.
        If Not Me.ied_FutansyaNo.Text.StartsWith(selectedExpense.GetLawNo) Then
            Me.ied_FutansyaNo.BackColor = Color.Pink
            Throw New InvalidDataException("WKN023", Me.ied_FutansyaNo)
        Else
            Me.ied_FutansyaNo.BackColor = Color.White
        End If

        ' Compares the input with each existing list row of the same law number: column 0 is the
        ' law number, 1 the start, 2 the end, and 7 the stored object.
        For i As Integer = 0 To spr_KouhiList.RowCount - 1
            If selectedExpense.GetLawNo.Equals(spr_KouhiList.Rows(i).Cells(0).Value.ToString) Then
                Dim startMonth As String = Util.DateUtil.ToDominicalMonth(spr_KouhiList.Rows(i).Cells(1).Value.ToString)
                Dim startDate As String = Util.DateUtil.ToDominicalDate(spr_KouhiList.Rows(i).Cells(1).Value.ToString, True)
                Dim endDate As String = Util.DateUtil.ToDominicalDate(spr_KouhiList.Rows(i).Cells(2).Value.ToString, False)
                Dim userPBexpense As UserPublicExpense = CType(spr_KouhiList.Rows(i).Cells(7).Value, UserPublicExpense)
                ' For law "12", a new entry may not reuse an existing row's start month (WK0017).
                ' The period overlap check applies only against rows with the same defrayer
                ' number. While editing, it is skipped when that number equals the defrayer number
                ' of the row being edited.
                If selectedExpense.GetLawNo.Equals("12") Then
                    ' 20120201追加
                    ' 公費コードが"12"の場合
                    If Not userPublicExpenseEditting AndAlso Util.DateUtil.ToDominicalMonth(Me.idt_SToshitsuki.JapaneseDate).Equals(startMonth) Then
                        Me.idt_SToshitsuki.ComboColor = Color.Pink
                        Throw New InvalidDataException("WK0017", Me.idt_SToshitsuki)
                    End If
                    ' 20120201追加ココマデ

                    ' 20120203追加
                    If (Not userPublicExpenseEditting AndAlso Me.ied_FutansyaNo.Text.Equals(userPBexpense.GetDefrayerNo)) OrElse _
                       (userPublicExpenseEditting AndAlso Me.ied_FutansyaNo.Text.Equals(userPBexpense.GetDefrayerNo) AndAlso Not Me.ied_FutansyaNo.Text.Equals(Me.GetSelectedUserPublicExpense.GetDefrayerNo)) Then
                        Call UI.UIDataValidator.CheckOverlapping(idt_SToshitsuki, idt_EToshitsuki, startDate, endDate, "WKW014")
                    End If
                    ' 20120203追加ココマデ
                Else
                    ' For any other law number, overlaps are checked only when adding; edits skip
                    ' this check.
                    If Not userPublicExpenseEditting Then
                        Call UI.UIDataValidator.CheckOverlapping(idt_SToshitsuki, idt_EToshitsuki, startDate, endDate, "WKW014")
                    End If
                End If
            End If

        Next

    End Sub

    '公費情報の追加ボタン
    Private Sub btn_Down3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Down3.Click

        Try
            ' チェック処理 
            Me.CheckUserPublicExpenseData()

            ' Compares the defrayer number's characters at positions 2 and 3 with the insurance
            ' number's characters at the same positions. For insurance number "131234" and
            ' defrayer number "12130000", both give "13" and no question is asked. A mismatch asks
            ' QKC052, and answering No cancels the save.
            Dim jigyosyoNoUpped As String = Me.currentUser.GetInsuranceNo.Substring(2)

            If Not Me.ied_FutansyaNo.Text.Substring(2, 2).Equals(jigyosyoNoUpped.Substring(0, 2)) Then
                Me.ied_FutansyaNo.BackColor = Color.Pink
                If MessageBoxViewer.ShowDialog("QKC052") = DialogResult.No Then
                    Return
                Else
                    Me.ied_FutansyaNo.BackColor = Color.White
                End If
            Else
                Me.ied_FutansyaNo.BackColor = Color.White
            End If

            Dim lawNo As String = Me.GetSelectedPublicExpense.GetLawNo
            Dim startMonth As String = Util.DateUtil.ToDominicalMonth(Me.idt_SToshitsuki.JapaneseDate)
            Dim defrayerNo As String = Me.ied_FutansyaNo.Text

            ' The object is built from law number, start month and defrayer number, and the
            ' remaining fields are set afterwards from the inputs.
            Dim userPublicExpenseTo As UserPublicExpense = New UserPublicExpense(lawNo, startMonth, defrayerNo)
            userPublicExpenseTo.SetEndMonth(Util.DateUtil.ToDominicalMonth(Me.idt_EToshitsuki.JapaneseDate))
            userPublicExpenseTo.SetBeneficiaryNo(Me.ied_JukyusyaNo.Text)
            ' The benefit rate comes from the label text that was filled when a law number or
            ' start month was chosen.
            userPublicExpenseTo.SetBenefitRate(CType(Me.lbl_Kyufuritsu2.Text, Short))
            userPublicExpenseTo.SetOwnBurdenAmount(CInt(Me.inm_HonninFutangaku.Value))

            ' In edit mode, saving needs confirmation (QKC009) and replaces the existing entry;
            ' otherwise a new entry is added without asking.
            If Me.userPublicExpenseEditting Then
                If MessageBoxViewer.ShowDialog("QKC009") = DialogResult.Yes Then
                    currentUser.ModifyUserPublicExpense(userPublicExpenseTo)
                Else
                    Return
                End If

            Else
                currentUser.AddUserPublicExpense(userPublicExpenseTo)

            End If
            ' After saving, the list is rebuilt from currentUser, the saved row is selected again
            ' and the input area returns to its default mode.
            SetUserPublicExpense(Me.currentUser)
            Call SelectUserPublicExpenseRow(userPublicExpenseTo)
            Call SetUserPublicExpenseDefaultMode()

        Catch ex As InvalidDataException
            ' Uses the message parameters when the exception has any, then focuses the control
            ' that failed so the user can correct it.
            If ex.GetParams IsNot Nothing Then
                UI.MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            Else
                UI.MessageBoxViewer.ShowDialog(ex.GetCode)
            End If
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If

        Catch ex As BusinessException
            'ビジネスクラスから返却されたエラーをキャッチする
            UI.MessageBoxViewer.ShowErrorDialog(ex)

        End Try

    End Sub

    '入力欄にクリアする
    Private Sub SetUserPublicExpenseUpdateMode()

        'チェック項目をクリア
        ClearUserPublicExpenseData()

        '公費の選択、削除ボタンを無効にする
        Me.icmb_Select.Enabled = False
        ' Switches the input area to editing an existing row. The law number and delete button are
        ' locked, and userPublicExpenseEditting makes btn_Down3 modify instead of add and skips
        ' the add-only checks.
        Me.btn_Delete3.Enabled = False
        Me.userPublicExpenseEditting = True

        '一覧にタブで移動できないようにする
        Me.spr_KouhiList.TabStop = False

        ' In reference mode the whole group is disabled. Otherwise it is enabled, with the benefit
        ' rate label disabled because its value comes from the master data.
        If Me.strIsRef Then
            Me.grp_Kohi.Enabled = False
        Else
            Me.grp_Kohi.Enabled = True
            Me.lbl_Kyufuritsu2.Enabled = False
        End If

    End Sub

#End Region

End Class
End Namespace
