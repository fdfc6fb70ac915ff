' Manages the user ledger form's input panels for insurance, care state, public expense, service,
' food and residence cost limits, social welfare reduction and the address-exception records. Each
' panel is reset by a Clear method that blanks its inputs and then re-runs its label-highlight
' check. A DefaultMode method adds enabled states, tooltips and the "not entered" label on top of
' that reset. Outside editing, labels turn lime and bold as soon as a field holds a value. For
' insurance, a grid row is loaded into the inputs (Up), validated and saved back through
' currentUser (Down), or removed (Delete), and each of these rebuilds the grid from currentUser.
' Shared flags decide which branch runs: strIsRef for reference mode, editting/isNew for unsaved
' form changes, and one editing flag per section.
Imports UI.Common
Imports UI.Ledger
Imports Util
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.Office.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MProperData

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits Form

    ''' <summary>
    ''' [社会福祉減免]情報をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearSyahukuData()
        ' Both period pickers get an empty date and era index 1, the rate becomes "0.0", and the
        ' note and insurer combo are emptied, so the check that follows finds nothing to
        ' highlight.
        ied_SNengetsu_Syahuku.DominicalDate = String.Empty
        ied_ENengetsu_Syahuku.DominicalDate = String.Empty
        ied_SNengetsu_Syahuku.Gengou.SelectedIndex = 1
        ied_ENengetsu_Syahuku.Gengou.SelectedIndex = 1
        inm_Keigenritsu.Text = "0.0"
        imsk_Bikou.Text = String.Empty
        icmb_HokensyaNo_Syahuku.SelectedIndex = -1
        ' With the values just cleared every condition is false: the combo index -1 is not above
        ' 0, and "0.0" is below 0.1. The labels therefore return to the plain style, but only when
        ' syahukuEditting is False.
        ChangedSyahukuMode()
    End Sub

    ''' <summary>
    ''' [社会福祉減免]の変更モードに応じた画面を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangedSyahukuMode()
        ' While a record is being edited, the label styles are left untouched.
        If syahukuEditting = False Then
            ' AndAlso binds tighter than OrElse, so each date term is its own pair. Any one
            ' non-empty date, a combo index above 0 (index 0 does not count), a non-empty note or
            ' a rate of at least 0.1 triggers the highlight. An empty rate counts as "0". For
            ' example, "0.05" stays plain and "0.1" highlights.
            If Not String.IsNullOrEmpty(ied_SNengetsu_Syahuku.DominicalDate) AndAlso IsNothing(ied_SNengetsu_Syahuku.DominicalDate) = False OrElse
                Not String.IsNullOrEmpty(ied_ENengetsu_Syahuku.DominicalDate) AndAlso IsNothing(ied_ENengetsu_Syahuku.DominicalDate) = False OrElse
                icmb_HokensyaNo_Syahuku.SelectedIndex > 0 OrElse
                Not String.IsNullOrEmpty(imsk_Bikou.Text) OrElse
                Convert.ToDecimal(IIf(String.IsNullOrEmpty(inm_Keigenritsu.Text), "0", inm_Keigenritsu.Text)) >= 0.1 Then
                ' Lime with bold marks all four labels of this section as holding input.
                Label4.BackColor = Color.Lime
                Label4.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Label5.BackColor = Color.Lime
                Label5.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                lbl_Hokensya_Syahuku.BackColor = Color.Lime
                lbl_Hokensya_Syahuku.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                lbl_Kigenritsu.BackColor = Color.Lime
                lbl_Kigenritsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                ' Light cyan with regular weight is the resting label style used throughout this
                ' file.
                Label4.BackColor = Color.FromArgb(192, 255, 255)
                Label4.Font = New Font("ＭＳ ゴシック", 9.75)
                Label5.BackColor = Color.FromArgb(192, 255, 255)
                Label5.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_Hokensya_Syahuku.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Hokensya_Syahuku.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_Kigenritsu.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Kigenritsu.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns the address-exception panel to its starting state. ClearJusyochiData runs while
    ''' userJusyochiEditting still has its old value, so the highlight it computes may be skipped.
    ''' That is why the three labels are forced to the plain style further down.
    ''' </summary>
    Friend Sub SetUserJusyochiDefaultMode()
        ClearJusyochiData()

        ' Both pickers are re-enabled because loading a record for editing may have disabled them.
        ied_Snengetsu_Jusyochi.Enabled = True
        ied_Enengetsu_Jusyochi.Enabled = True

        SetUserJusyochiAllControlBackColor(Color.White)

        ' The flag is cleared only after the clear, so any later field change is highlighted again
        ' as new input.
        userJusyochiEditting = False

        spr_JusyochiList.TabStop = True

        btn_Down6_Tip.SetToolTip(btn_Down6, "表示している住所地特例情報を保存します")
        btn_Up6_Tip.SetToolTip(btn_Up6, "選択した住所地特例情報を呼び出します")

        lbl_Snengetsu_Jusyochi.BackColor = Color.FromArgb(192, 255, 255)
        lbl_Snengetsu_Jusyochi.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_Enengetsu_Jusyochi.BackColor = Color.FromArgb(192, 255, 255)
        lbl_Enengetsu_Jusyochi.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_HokensyaNo_Touroku.BackColor = Color.FromArgb(192, 255, 255)
        lbl_HokensyaNo_Touroku.Font = New Font("ＭＳ ゴシック", 9.75)

        ' In reference mode the "not entered" label keeps whatever visibility it already had.
        ' Otherwise it shows only when the grid has no rows.
        If Not strIsRef Then
            If spr_JusyochiList.RowCount > 0 Then
                lbl_MinyuryokuJusyochi.Visible = False
            Else
                lbl_MinyuryokuJusyochi.Visible = True
            End If
        End If
        SetComboBoxBackColor(Color.White, icmb_HokensyaNo_Touroku)

    End Sub

    ''' <summary>
    ''' [住所地特例]情報をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearJusyochiData()
        ied_Snengetsu_Jusyochi.DominicalDate = String.Empty
        ied_Enengetsu_Jusyochi.DominicalDate = String.Empty
        ied_Snengetsu_Jusyochi.Gengou.SelectedIndex = 1
        ied_Enengetsu_Jusyochi.Gengou.SelectedIndex = 1
        icmb_HokensyaNo_Touroku.SelectedIndex = -1
        ' The clear ends with the same highlight check that field edits use.
        ChangedJusyochiMode()
    End Sub


    ''' <summary>
    ''' [住所地特例]の変更モードに応じた画面を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ChangedJusyochiMode()
        ' Highlighting is skipped while a record is being edited.
        If userJusyochiEditting = False Then
            ' Highlights when either date is non-empty or an insurer with an index above 0 is
            ' chosen.
            If Not String.IsNullOrEmpty(ied_Snengetsu_Jusyochi.DominicalDate) AndAlso IsNothing(ied_Snengetsu_Jusyochi.DominicalDate) = False OrElse
                Not String.IsNullOrEmpty(ied_Enengetsu_Jusyochi.DominicalDate) AndAlso IsNothing(ied_Enengetsu_Jusyochi.DominicalDate) = False OrElse
                icmb_HokensyaNo_Touroku.SelectedIndex > 0 Then
                lbl_Snengetsu_Jusyochi.BackColor = Color.Lime
                lbl_Snengetsu_Jusyochi.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                lbl_Enengetsu_Jusyochi.BackColor = Color.Lime
                lbl_Enengetsu_Jusyochi.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                lbl_HokensyaNo_Touroku.BackColor = Color.Lime
                lbl_HokensyaNo_Touroku.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                lbl_Snengetsu_Jusyochi.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Snengetsu_Jusyochi.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_Enengetsu_Jusyochi.BackColor = Color.FromArgb(192, 255, 255)
                lbl_Enengetsu_Jusyochi.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_HokensyaNo_Touroku.BackColor = Color.FromArgb(192, 255, 255)
                lbl_HokensyaNo_Touroku.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        End If
    End Sub

    ''' <summary>
    ''' 食費・居住費情報の表示を初期状態にします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserCostDefaultMode()
        ' Follows the same order as the address-exception reset: the inputs are cleared before
        ' userCostEditting is reset, so the start and end labels are then forced plain explicitly.
        ClearUserCostData()
        SetUserCostAllControlBackColor(Color.White)
        ied_SNengetsu_Futan.Enabled = True
        ied_ENengetsu_Futan.Enabled = True

        userCostEditting = False
        spr_FutanList.TabStop = True

        ' The hint tooltips are set again on each reset, with their lines joined by vbNewLine.
        lbl_SyokuhiHint_Tip.SetToolTip(lbl_SyokuhiHint, "●令和3年8月以降の食費負担限度額を登録する場合" & vbNewLine & "施設サービスと短期入所サービスの負担限度額が異なります。" & vbNewLine & "それぞれの入力欄に設定します。" & vbNewLine & "・食費(施設)：施設サービスの負担限度額を設定" & vbNewLine & "・食費(短期)：短期入所サービスの負担限度額を設定" & vbNewLine & vbNewLine & "●令和3年7月以前の食費負担限度額を登録する場合" & vbNewLine & "施設サービスと短期入所サービスの負担限度額は同じです。" & vbNewLine & "[食費]の入力欄に設定します。")
        lbl_TasyousituHint_Tip.SetToolTip(lbl_TasyousituHint, "●令和8年8月以降の多床室負担限度額を登録する場合" & vbNewLine & "施設サービスと短期入所サービスの" & vbNewLine & "それぞれの入力欄に設定します。" & vbNewLine & "・多床室Ⅰ（特養）　　：特別養護老人ホームの負担限度額を設定" & vbNewLine & "・多床室Ⅱ（老・療）　：室料控除がある場合の負担限度額を設定" & vbNewLine & "・多床室Ⅲ（老・療等）：室料控除がない場合の負担限度額を設定" & vbNewLine & "●令和8年7月以前の多床室負担限度額を登録する場合" & vbNewLine & "施設サービスと短期入所サービスの負担限度額は同じです。" & vbNewLine & "[多床室]の入力欄に設定します。")
        btn_Down4_Tip.SetToolTip(btn_Down4, "表示している負担限度額情報を保存します")
        btn_Up4_Tip.SetToolTip(btn_Up4, "選択した負担限度額情報を呼び出します")

        lbl_StartMonth_Futan.BackColor = Color.FromArgb(192, 255, 255)
        lbl_StartMonth_Futan.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_EndMonth_Futan.BackColor = Color.FromArgb(192, 255, 255)
        lbl_EndMonth_Futan.Font = New Font("ＭＳ ゴシック", 9.75)

        ' As in the other panels, the "not entered" label is only toggled outside reference mode.
        If Not strIsRef Then
            If spr_FutanList.RowCount > 0 Then
                lbl_MinyuryokuFutan.Visible = False
            Else
                lbl_MinyuryokuFutan.Visible = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Unchecks every cost checkbox and blanks every amount field, including the three numbered
    ''' shared-room fields, then re-runs the highlight check.
    ''' </summary>
    Private Sub ClearUserCostData()
        ied_SNengetsu_Futan.DominicalDate = String.Empty
        ied_ENengetsu_Futan.DominicalDate = String.Empty
        ied_SNengetsu_Futan.Gengou.SelectedIndex = 1
        ied_ENengetsu_Futan.Gengou.SelectedIndex = 1
        chk_Syokuhi.Checked = False
        chk_SyokuhiShisetsu.Checked = False
        chk_SyokuhiTanki.Checked = False
        chk_UnitKoshitsu.Checked = False
        chk_UnitJunKoshitsu.Checked = False
        chk_JuraiTokuyou.Checked = False
        chk_JuraiRouRyou.Checked = False
        chk_Tasyoshitsu.Checked = False
        inm_SyokuhiGaku.Text = String.Empty
        inm_SyokuhiShisetsuGaku.Text = String.Empty
        inm_SyokuhiTankiGaku.Text = String.Empty
        inm_UnitGaku.Text = String.Empty
        inm_UnitJunGaku.Text = String.Empty
        inm_JuraiTokuGaku.Text = String.Empty
        inm_JuraiRouRyouGaku.Text = String.Empty
        inm_TasyoshitsuGaku.Text = String.Empty
        chk_Tasyoshitsu1.Checked = False
        chk_Tasyoshitsu2.Checked = False
        chk_Tasyoshitsu3.Checked = False
        inm_TasyoshitsuGaku1.Text = String.Empty
        inm_TasyoshitsuGaku2.Text = String.Empty
        inm_TasyoshitsuGaku3.Text = String.Empty

        CheckedUserCostChangedMode()

    End Sub

    ''' <summary>
    ''' Only the two period labels are restyled here. Amount text is not part of the condition, so
    ''' an amount typed with no box checked and no dates entered leaves the labels plain.
    ''' </summary>
    Private Sub CheckedUserCostChangedMode()
        If userCostEditting = False Then
            If Not String.IsNullOrEmpty(ied_SNengetsu_Futan.DominicalDate) AndAlso IsNothing(ied_SNengetsu_Futan.DominicalDate) = False OrElse
                Not String.IsNullOrEmpty(ied_ENengetsu_Futan.DominicalDate) AndAlso IsNothing(ied_ENengetsu_Futan.DominicalDate) = False OrElse
                chk_Syokuhi.Checked = True OrElse
                chk_SyokuhiShisetsu.Checked = True OrElse
                chk_SyokuhiTanki.Checked = True OrElse
                chk_UnitKoshitsu.Checked = True OrElse
                chk_UnitJunKoshitsu.Checked = True OrElse
                chk_JuraiTokuyou.Checked = True OrElse
                chk_JuraiRouRyou.Checked = True OrElse
                chk_Tasyoshitsu.Checked = True OrElse
                chk_Tasyoshitsu1.Checked = True OrElse
                chk_Tasyoshitsu2.Checked = True OrElse
                chk_Tasyoshitsu3.Checked = True Then

                lbl_StartMonth_Futan.BackColor = Color.Lime
                lbl_StartMonth_Futan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                lbl_EndMonth_Futan.BackColor = Color.Lime
                lbl_EndMonth_Futan.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

            Else
                lbl_StartMonth_Futan.BackColor = Color.FromArgb(192, 255, 255)
                lbl_StartMonth_Futan.Font = New Font("ＭＳ ゴシック", 9.75)
                lbl_EndMonth_Futan.BackColor = Color.FromArgb(192, 255, 255)
                lbl_EndMonth_Futan.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        End If
    End Sub

    ''' <summary>
    ''' [保険情報]の情報における各入力コントロールの背景色をすべて指定色にします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserInsuranceAllControlBackColor(ByVal color As Color)
        ' Only the three inputs take the given color. The three labels are always reset to the
        ' plain style, whatever color is passed.
        ied_SNengetsu.ComboColor = color
        ied_ENengetsu.ComboColor = color
        icmb_Kyufuritsu.BackColor = color

        lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
        lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
        lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_Kyufu.BackColor = Color.FromArgb(192, 255, 255)
        lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75)

    End Sub

    ''' <summary>
    ''' Same as the previous method, but it also blanks the rate text. That change raises
    ''' icmb_Kyufuritsu_TextChanged, which re-runs setUserInsuranceLabelMode.
    ''' </summary>
    Private Sub SetUserInsuranceAllControlBackColor2(ByVal color As Color)
        ied_SNengetsu.ComboColor = color
        ied_ENengetsu.ComboColor = color
        icmb_Kyufuritsu.BackColor = color

        lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
        lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
        lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_Kyufu.BackColor = Color.FromArgb(192, 255, 255)
        lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75)

        icmb_Kyufuritsu.Text = ""

    End Sub


    ''' <summary>
    ''' [要介護状態]の情報における各入力コントロールの背景色をすべて指定色にします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserCareStateAllControlBackColor(ByVal color As Color)
        ' Colors only the care-state pickers and the condition combo. No labels are touched.
        idt_HajimeNengetsu.ComboColor = color
        idt_OwariNengatsu.ComboColor = color
        icmb_KaigoCondition.BackColor = color
    End Sub

    ''' <summary>
    ''' [公費]の情報における各入力コントロールの背景色をすべて指定色にします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserPublicExpenseAllControlBackColor(ByVal color As Color)
        ' In reference mode the two number fields keep their current background.
        icmb_Select.BackColor = color
        idt_SToshitsuki.ComboColor = color
        idt_EToshitsuki.ComboColor = color
        If Not strIsRef Then
            ied_FutansyaNo.BackColor = color
            ied_JukyusyaNo.BackColor = color
        End If
        inm_HonninFutangaku.BackColor = color

    End Sub

    ''' <summary>
    ''' Only the two cost period pickers are colored. The checkboxes and amount fields keep theirs.
    ''' </summary>
    Private Sub SetUserCostAllControlBackColor(ByVal color As Color)
        ied_SNengetsu_Futan.ComboColor = color
        ied_ENengetsu_Futan.ComboColor = color

    End Sub

    ''' <summary>
    ''' [住所地特例情報]の情報における各入力コントロールの背景色をすべて指定色にします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserJusyochiAllControlBackColor(ByVal color As Color)
        ied_Snengetsu_Jusyochi.ComboColor = color
        ied_Enengetsu_Jusyochi.ComboColor = color
        icmb_HokensyaNo_Touroku.BackColor = color
    End Sub

    ''' <summary>
    ''' [社会福祉減免情報]の情報における各入力コントロールの背景色をすべて指定色にします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserSyahukuAllControlBackColor(ByVal color As Color)
        ' The note field is colored only outside reference mode.
        ied_SNengetsu_Syahuku.ComboColor = color
        ied_ENengetsu_Syahuku.ComboColor = color
        icmb_HokensyaNo_Syahuku.BackColor = color
        inm_Keigenritsu.BackColor = color
        '[Insert Start 2015.11.11]
        If Not strIsRef Then
            imsk_Bikou.BackColor = color
        End If
        '[Insert End 2015.11.11]
    End Sub

    ''' <summary>
    ''' [保険情報]をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearUserInsuranceInfo()
        ' Clears the inputs and then sets RowCount to 0 to empty the grid. The Clear*Info methods
        ' below follow the same pattern for their own grids.
        ClearUserInsuranceData()
        spr_HokenList.RowCount = 0
    End Sub

    ''' <summary>
    ''' [要介護状態]をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearUserCareStateInfo()
        ClearUserCareStateData()
        spr_KaigoList.RowCount = 0
    End Sub

    ''' <summary>
    ''' [公費]をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearUserPublicExpenseInfo()
        ClearUserPublicExpenseData()
        spr_KouhiList.RowCount = 0
    End Sub

    ''' <summary>
    ''' Unchecks all form checkboxes, selects rdo_Nothin, and sets both combos to no selection
    ''' before refreshing the dependent area state.
    ''' </summary>
    Private Sub ClearUserServiceInfo()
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
        icmb_KubunNo.SelectedIndex = -1
        icmb_Jigyosyo.SelectedIndex = -1
        icmb_KubunNo_ChangedMode()
    End Sub


    Private Sub ClearUserFoodResidenceCostInfo()
        ClearUserCostData()
        spr_FutanList.RowCount = 0
    End Sub


    ''' <summary>
    ''' [社会福祉減免]をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearUserSocialWelfareReductionInfo()
        ClearSyahukuData()
        spr_SyahukuList.RowCount = 0
    End Sub

    ''' <summary>
    ''' [住所地特例]をクリアします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearUserJusyochiInfoInfo()
        ClearJusyochiData()
        spr_JusyochiList.RowCount = 0
    End Sub

    ''' <summary>
    ''' Brings the form to the front each time it is shown.
    ''' </summary>
    Private Sub UserLedgerControl_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.BringToFront()
    End Sub

    ''' <summary>
    ''' In reference mode the form closes without any prompt, and the menu is not notified. In edit
    ''' mode with unsaved changes (editting or isNew), the user confirms through message QKC004.
    ''' Without unsaved changes, the form notifies the menu and closes.
    ''' </summary>
    Private Sub UserLedgerControl_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' [IN]参照モードの場合
        If (strIsRef) Then
            ' [UPD]最小化された場合には元に戻す
            ReferenceModeClose()
            Me.Dispose()
            ' The form in perForm is restored and raised only when one is set.
            If Not IsNothing(perForm) Then
                perForm.WindowState = FormWindowState.Normal
                perForm.BringToFront()
            End If
        Else
            ' 編集モードの場合
            If editting OrElse isNew Then
                If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.Yes Then
                    observable.NotifyMenu()
                    ReferenceModeClose()
                    Me.Dispose()
                Else
                    ' Cancelling the close keeps the form open with its unsaved input intact.
                    e.Cancel = True
                End If
                ' 参照モードの場合
            Else
                observable.NotifyMenu()
                ReferenceModeClose()
                Me.Dispose()
            End If
        End If
    End Sub

    Private Sub SelectUserInsuranceRow(ByVal userInsurance As Business.Ledger.MUser.TO.UserInsurance)
        For rowIndex As Integer = 0 To (spr_HokenList.Rows.Count - 1)
            ' IN(利用者テーブルから抽出した開始年月)=OUT(スプレッドから抽出した開始年月)
            If DateUtil.ToDominicalMonth(spr_HokenList.Rows(rowIndex).Cells(0).Value.ToString()).Equals(userInsurance.GetStartMonth()) Then
                SelectUserInsuranceRow(rowIndex)
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>
    ''' Enters insurance update mode. Because userInsurancesEditting is now True,
    ''' spr_HokenList_SelectionChanged stops resetting the panel while the loaded row is shown. The
    ''' input group is enabled only outside reference mode.
    ''' </summary>
    Private Sub SetInsurancesUpdateMode()
        btn_Delete.Enabled = False
        userInsurancesEditting = True
        spr_HokenList.TabStop = False
        If strIsRef Then
            grp_HokenInfo.Enabled = False
        Else
            grp_HokenInfo.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Resets the backgrounds first so that pink marks from an earlier failed check are cleared.
    ''' Failures leave through InvalidDataException, which btn_Down_Click catches and shows.
    ''' </summary>
    Private Sub CheckInsurancesData()
        '[現在利用者]の[保険情報]の情報における各入力コントロールの背景色を白にします。
        SetUserInsuranceAllControlBackColor(Color.White)
        setUserInsuranceLabelMode()
        'The entered "start month", "end month" and "KyufuRatio" will be checked by Validator as following
        '"1. Some field is blank", "2. Start month is not the valid date", "3. End month is not the valid date",
        '"4. The start month larger than the end month", "5. The start month smaller than begin period",
        '"6. The end month bigger than max period", "7. The start/end month overlapping to exist date period",
        '"8. Kyuufurituu is not a numeric or not range 60% to 100%"

        '1. Some field is blank
        '開始年月と終了年月
        UIDataValidator.CheckRequire(ied_SNengetsu)
        UIDataValidator.CheckRequire(ied_ENengetsu)

        '2. Start month is not the valid date
        UIDataValidator.CheckStartRange(ied_SNengetsu, "20000401")

        '3. End month is not the valid date
        UIDataValidator.CheckEndRange201504(ied_ENengetsu, "201504")

        '4. The start month larger than the end month
        'Yearmonth check.
        UIDataValidator.CheckRange(ied_SNengetsu, ied_ENengetsu, "終了年月", "開始年月")

        '7. The start/end month overlapping to exist date period
        '利用者保険.入力時の開始年月がすでに登録されている保険情報の期間
        If userInsurancesEditting = False Then
            ' The overlap check runs only when adding a new period. While a row is being edited,
            ' the grid still holds that row's own period.
            For rowIndex As Integer = 0 To (spr_HokenList.Rows.Count - 1)
                ' Column 0 is converted with True and column 1 with False before both are compared
                ' with the entered range under code WKW014.
                Dim startDate As String = DateUtil.ToDominicalDate(spr_HokenList.Rows(rowIndex).Cells(0).Value.ToString(), True)
                Dim endDate As String = DateUtil.ToDominicalDate(spr_HokenList.Rows(rowIndex).Cells(1).Value.ToString(), False)
                UIDataValidator.CheckOverlapping(ied_SNengetsu, ied_ENengetsu, startDate, endDate, "WKW014")
            Next
        End If


        '8. Kyuufurituu is not a numeric or not range 60% to 100%
        UIDataValidator.CheckRequire(icmb_Kyufuritsu.Text, icmb_Kyufuritsu)
        ' Non-numeric text is marked pink and rejected with WK0009. A rate of 0 passes without a
        ' range check, and any other value must fall within 60 to 100. For example, "0" and "75"
        ' pass, while "50" fails.
        If Not IsNumeric(icmb_Kyufuritsu.Text) Then
            icmb_Kyufuritsu.BackColor = Color.Pink
            Throw New InvalidDataException("WK0009", icmb_Kyufuritsu)
        ElseIf CInt(icmb_Kyufuritsu.Text) = CInt(0) Then
            icmb_Kyufuritsu.BackColor = Color.White
        Else
            UIDataValidator.CheckRange(icmb_Kyufuritsu, 60, 100, "WK0009")
        End If
        ' Empty text counts as 0. Rates from 80 to 89 with a start month before the first date
        ' literal fail with WKN182. Rates from 60 to 69 before the second literal fail with
        ' WK0047. Rates from 70 to 79 and from 90 to 100 skip both checks.
        Dim kufuritsu As Integer = CInt(IIf(String.IsNullOrEmpty(icmb_Kyufuritsu.Text.Trim()), 0, CInt(icmb_Kyufuritsu.Text)))
        If kufuritsu <= 89 AndAlso kufuritsu >= 80 AndAlso ied_SNengetsu.DateValue.CompareTo(DateUtil.ToDate("20150801")) < 0 Then
            Throw New InvalidDataException("WKN182", icmb_Kyufuritsu)
        End If
        If kufuritsu <= 69 AndAlso kufuritsu >= 60 AndAlso ied_SNengetsu.DateValue.CompareTo(DateUtil.ToDate("20180801")) < 0 Then
            Throw New InvalidDataException("WK0047", icmb_Kyufuritsu)
        End If

    End Sub

    ''' <summary>
    ''' Fills the pickers from the current row's columns 0 and 1 and the rate from the record object
    ''' in column 3. The start month is always locked, and the end month stays editable only on the
    ''' top row, index 0.
    ''' </summary>
    Private Sub SetUserInsuranceData()

        Dim selectedIndex As Integer = spr_HokenList.CurrentRow.Index

        ied_SNengetsu.JapaneseDate = spr_HokenList.Rows(selectedIndex).Cells(0).Value.ToString()
        ied_ENengetsu.JapaneseDate = spr_HokenList.Rows(selectedIndex).Cells(1).Value.ToString()
        icmb_Kyufuritsu.Text = GetSelectedUserInsurance().GetBenefitRate().ToString()
        If selectedIndex.ToString().Equals("0") Then
            ied_SNengetsu.Enabled = False
            ied_ENengetsu.Enabled = True
        Else
            ied_SNengetsu.Enabled = False
            ied_ENengetsu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' スプレッドの選択行に対応する利用者保険を抽出します。
    ''' </summary>
    ''' <returns>利用者保険</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedUserInsurance() As Business.Ledger.MUser.TO.UserInsurance
        ' Column 3 of each grid row holds the UserInsurance object itself, so this returns the
        ' record behind the current row. It needs CurrentRow to be set.
        Dim selectedIndex As Integer = spr_HokenList.CurrentRow.Index
        Return CType(spr_HokenList.Rows(selectedIndex).Cells(3).Value, Business.Ledger.MUser.TO.UserInsurance)
    End Function

    ''' <summary>
    ''' 画面情報から利用者保険を組み立てます。
    ''' </summary>
    ''' <returns>利用者保険</returns>
    ''' <remarks></remarks>
    Private Function AssembleUserInsurance() As Business.Ledger.MUser.TO.UserInsurance

        ' Builds a new record from the inputs and does not change the grid row's object. It runs
        ' after CheckInsurancesData, so the rate text converts to Short (for example, "90" becomes
        ' 90). The base daily amount is always 0.
        Dim insurance As Business.Ledger.MUser.TO.UserInsurance = New UserInsurance()
        '保険期間の開始年月
        insurance.SetStartMonth(DateUtil.ToDominicalMonth(ied_SNengetsu.JapaneseDate))
        '保険期間の終了年月
        insurance.SetEndMonth(DateUtil.ToDominicalMonth(ied_ENengetsu.JapaneseDate))
        '給付率
        insurance.SetBenefitRate(CType(icmb_Kyufuritsu.Text, Short))
        '基準時日額
        insurance.SetBaseDailyAmount(0)
        Return insurance

    End Function

    Private Sub btn_Up_Click(sender As System.Object, e As System.EventArgs)

        '画面遷移したときに「給付率」の↑キーで前に操作してした日付に戻らないように
        Me.ActiveControl = icmb_Name
        Me.ActiveControl.Focus()
        Me.ActiveControl = btn_Up
        Me.ActiveControl.Focus()
        Me.ActiveControl = icmb_Name
        Me.ActiveControl.Focus()

        'メニューからの参照モードの場合
        If strIsRef Then

            ' Every load path uses the same order: enter update mode, clear the inputs, then fill
            ' them from the current row.
            SetInsurancesUpdateMode()
            ClearUserInsuranceData()
            SetUserInsuranceData()


        Else
            '編集モードの場合
            '利用者保険の編集中の場合
            If userInsurancesEditting Then
                ' If another row is already being edited, its unsaved input is discarded only
                ' after the user confirms through QKC002.
                If MessageBoxViewer.ShowDialog("QKC002") = DialogResult.Yes Then
                    SetInsurancesUpdateMode()
                    ClearUserInsuranceData()
                    SetUserInsuranceData()
                Else
                    Exit Sub
                End If
                '利用者保険の編集中ではない場合
            Else
                SetInsurancesUpdateMode()
                ClearUserInsuranceData()
                SetUserInsuranceData()
            End If
        End If
        ' The end-month label is highlighted only when that picker is enabled, which is the
        ' top-row case set by SetUserInsuranceData.
        If Not strIsRef Then
            '2016/4/4 参照モード時の不要な背景色変更を削除
            lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
            lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
            If ied_ENengetsu.Enabled Then
                lbl_EndMonth.BackColor = Color.Lime
                lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
                lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
            lbl_Kyufu.BackColor = Color.Lime
            lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' Validates the inputs and assembles the record. When editing, it asks for confirmation
    ''' through QKC009 and modifies the record; otherwise it adds the record directly. It then
    ''' rebuilds the grid from currentUser, reselects the saved record and resets the panel.
    ''' </summary>
    Private Sub btn_Down_Click(sender As System.Object, e As System.EventArgs)

        Try

            Dim userInsurance As Business.Ledger.MUser.TO.UserInsurance

            Dim confirmed As DialogResult

            CheckInsurancesData()
            userInsurance = AssembleUserInsurance()

            If userInsurancesEditting Then 'ユーザー選択モードの場合
                confirmed = MessageBoxViewer.ShowDialog("QKC009")

                If confirmed = DialogResult.Yes Then 'ユーザによってOKがクリックされた場合

                    currentUser.ModifyUserInsurance(userInsurance)

                Else
                    Exit Sub
                End If

            Else 'Normal moi

                currentUser.AddUserInsurance(userInsurance) 'Update SoumuDBのみ

            End If

            ' The grid is rebuilt from the user's current list, so it reflects the add or modify
            ' that just ran.
            SetUserInsurances(currentUser.GetUserInsurances())

            ' The rebuilt grid loses the earlier selection, so the saved record is found again by
            ' its start month.
            SelectUserInsuranceRow(userInsurance)
            SetUserInsuranceDefaultMode()


        Catch e1 As InvalidDataException

            If e1.GetParams() IsNot Nothing Then
                MessageBoxViewer.ShowDialog(e1.GetCode(), e1.GetParams())
            Else
                MessageBoxViewer.ShowDialog(e1.GetCode())
            End If

            'フォーカス設定
            If e1.GetControl() IsNot Nothing Then
                e1.GetControl().Focus()
            End If

        End Try

    End Sub

    ''' <summary>
    ''' After confirmation through QKC003, the record behind the current row is removed from
    ''' currentUser, and the grid is rebuilt and reset.
    ''' </summary>
    Private Sub btn_Delete_Click(sender As System.Object, e As System.EventArgs)

        Dim confirmed As DialogResult
        Dim selectedIndex As Integer
        Dim targetUserInsurance As Business.Ledger.MUser.TO.UserInsurance


        confirmed = MessageBoxViewer.ShowDialog("QKC003")

        If confirmed = DialogResult.Yes Then

            selectedIndex = spr_HokenList.CurrentRow.Index
            targetUserInsurance = GetSelectedUserInsurance()
            currentUser.RemoveUserInsurance(targetUserInsurance)
            'Update to DB

            SetUserInsurances(currentUser.GetUserInsurances())
            SetUserInsuranceDefaultMode()
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a header (RowIndex below 0) only moves focus to the save button.
    ''' Double-clicking a row selects its first cell and runs the same load path as the Up button.
    ''' </summary>
    Private Sub spr_HokenList_DoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then
            Me.ActiveControl = btn_Down
        Else
            spr_HokenList.ClearSelection()
            spr_HokenList.Rows(e.RowIndex).Cells(0).Selected = True
            btn_Up_Click(sender, e)
        End If
    End Sub

    Private Sub spr_HokenList_CellClick(sender As Object, e As DataGridViewCellEventArgs)
        ' セルをクリックした場合、該当業の全てのセルが選択状態となる
        ' 業単位で選択された時はその行のセル(開始月)のみを選択されるようにする
        If e.RowIndex >= 0 Then
            spr_HokenList.ClearSelection()
            ' Only the start-month cell is left selected.
            spr_HokenList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    Private Sub icmb_Kyufuritsu_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_Kyufuritsu.SelectedIndexChanged
        ' Each rate, start-month or end-month change re-runs the insurance label styling.
        Call setUserInsuranceLabelMode()
    End Sub

    Private Sub ied_SNengetsu_DateChanged() Handles ied_SNengetsu.DateChanged
        Call setUserInsuranceLabelMode()
    End Sub

    Private Sub ied_ENengetsu_DateChanged() Handles ied_ENengetsu.DateChanged
        Call setUserInsuranceLabelMode()
    End Sub

    Private Sub btn_GoKaigo_Click(sender As Object, e As EventArgs)
        ' Switches the main tabs to index 1.
        tab_Main.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Ignored while a row is loaded for editing, so a selection change cannot wipe that input.
    ''' </summary>
    Private Sub spr_HokenList_SelectionChanged(sender As Object, e As EventArgs)
        'Not on Edit mode
        If userInsurancesEditting = False Then

            SetUserInsuranceDefaultMode()

            If spr_HokenList.RowCount > 0 Then

                ' Delete is enabled only for the top row. With no rows, the button keeps the state
                ' left by SetUserInsuranceDefaultMode.
                If (spr_HokenList.CurrentRow.Index <= 0) Then '上段の場合
                    btn_Delete.Enabled = True
                Else '下段の場合
                    btn_Delete.Enabled = False 'ボタンを非活性にする
                End If

            End If

        End If
    End Sub

    Private Sub icmb_Kyufuritsu_TextChanged(sender As Object, e As EventArgs) Handles icmb_Kyufuritsu.TextChanged
        ' Text edits typed into the rate combo also restyle the labels, in addition to list
        ' selections.
        Call setUserInsuranceLabelMode()
    End Sub
    ''' <summary>
    ''' 保険情報に戻るボタン
    ''' </summary>
    Private Sub btn_BackHoken_Click(sender As Object, e As EventArgs)
        ' Switches the main tabs back to index 0.
        tab_Main.SelectedIndex = 0
    End Sub

End Class
End Namespace
