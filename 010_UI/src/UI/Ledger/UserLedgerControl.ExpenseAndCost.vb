' Lets the user edit three kinds of per-user ledger records on this form: public expense rows in
' spr_KouhiList, food and residence cost limits in spr_FutanList, and the update mode for the
' Jusyochi list. Each grid works the same way. A double-click selects the row and runs the
' matching update button handler. That handler switches to update mode, copies the current row's
' stored object into the input controls and colours the labels. Saving or deleting changes
' currentUser, rebuilds the grid from it and returns to default mode. Shared flags (strIsRef,
' userPublicExpenseEditting, userPublicExpenseUpdateing, userCostEditting, userJusyochiEditting)
' decide whether a confirmation is shown, whether the input groups are enabled and whether change
' events count as edits.
Imports Business.Ledger.Insurer.TO
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.Service.TO
Imports Business.Master.TO
Imports UI
Imports Business.Ledger

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler
    '''<summary>
    ''' 公費一覧から1対1の公費のデータを設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserPublicExpenseData()
        ' Index of the grid's current row. The grid must have a current row here, because
        ' CurrentRow is read without a Nothing check.
        Dim c As Integer = spr_KouhiList.CurrentRow.Index

        ' Column 7 holds the UserPublicExpense object itself, not display text. Every field shown
        ' below is read from this object, except the two dates.
        Dim expenses As UserPublicExpense = DirectCast(spr_KouhiList.Rows(c).Cells(7).Value, UserPublicExpense)

        Dim sdVal As String
        Dim edVal As String

        '法別番号
        For i = 1 To icmb_Select.Items.Count - 1

            ' The loop starts at index 1, so the item at index 0 is never chosen. If no law number
            ' matches, SelectedIndex keeps whatever value it had before.
            Dim tmp As PublicExpense = DirectCast(icmb_Select.SubItems(i), PublicExpense)

            ' The combo entry is matched by law number, not by object identity. The first entry
            ' with an equal law number wins.
            If (expenses.GetPublicExpense().GetLawNo().Equals(tmp.GetLawNo())) Then
                icmb_Select.SelectedIndex = i
                Exit For
            End If

        Next

        '開始日付（西暦日付⇒和暦変換⇒西暦月）
        sdVal = Util.DateUtil.ToDominicalMonth(spr_KouhiList.Rows(c).Cells(1).Value)
        ' Columns 1 and 2 of the grid hold the start and end dates that are converted here.
        edVal = Util.DateUtil.ToDominicalMonth(spr_KouhiList.Rows(c).Cells(2).Value)
        '西暦⇒数値⇒文字（6文字分切り取り）
        Me.idt_SToshitsuki.DominicalDate = Util.DateUtil.ToNumberDate(sdVal).ToString.Substring(0, 6)
        '終了日付（西暦日付⇒和暦変換⇒西暦月⇒数値⇒文字）
        Me.idt_EToshitsuki.DominicalDate = Util.DateUtil.ToNumberDate(edVal).ToString.Substring(0, 6)
        '負担者番号
        Me.ied_FutansyaNo.Text = expenses.GetDefrayerNo()
        '受給者番号
        Me.ied_JukyusyaNo.Text = expenses.GetBeneficiaryNo()
        '給付率
        Me.lbl_Kyufuritsu2.Text = (expenses.GetBenefitRate().ToString())
        '本人負担額
        Me.inm_HonninFutangaku.Text = (expenses.GetOwnBurdenAmount())

        ' The end month can be edited only on the first row, or on a row whose column 0 differs
        ' from the row above it. OrElse stops row c-1 from being read when c is 0. Example: rows 0
        ' and 1 share the same column 0 value. Selecting row 0 opens the end month; selecting row
        ' 1 locks both dates and moves focus to the defrayer number. The start month is disabled
        ' in both cases.
        If c.ToString.Equals("0") OrElse Not DirectCast(spr_KouhiList.Rows(c).Cells(0).Value, String).Equals(DirectCast(spr_KouhiList.Rows(c - 1).Cells(0).Value, String)) Then
            Me.idt_SToshitsuki.Enabled = False
            Me.idt_EToshitsuki.Enabled = True

            ' Focus goes to the end month because it is the only date the user may change in this
            ' case.
            Me.idt_EToshitsuki.Focus()

        Else
            Me.idt_SToshitsuki.Enabled = False
            Me.idt_EToshitsuki.Enabled = False
            Me.ied_FutansyaNo.Focus()
        End If

    End Sub

    '*************************************************
    '項目：公費 の一覧の更新ボタン
    '機能：各フォームをデフォルトモードにし、更新の準備をする
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub btn_Up3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Up3.Click
        ' In reference mode, update mode is entered with no confirmation. Otherwise, if an edit is
        ' already in progress, QKC002 must be answered Yes first. Answering No leaves the current
        ' edit untouched and loads nothing. userPublicExpenseUpdateing is set before the fields
        ' are filled, so ied_JukyusyaNo_TextChanged does not treat the programmatic text change as
        ' a user edit.
        If strIsRef Then
            userPublicExpenseUpdateing = True
            SetUserPublicExpenseUpdateMode()
        Else
            If userPublicExpenseEditting = True Then
                If MessageBoxViewer.ShowDialog("QKC002") = System.Windows.Forms.DialogResult.Yes Then
                    userPublicExpenseUpdateing = True
                    SetUserPublicExpenseUpdateMode()
                Else
                    Exit Sub
                End If
            Else
                userPublicExpenseUpdateing = True
                SetUserPublicExpenseUpdateMode()
            End If
        End If

        ' This must run after the mode switch. It sets idt_EToshitsuki.Enabled, and the label
        ' styling below reads that value.
        SetUserPublicExpenseData()
        If Not strIsRef Then
            ' Labels for fields that stay fixed get light cyan (192,255,255) with a regular font.
            ' Labels for fields the user is expected to fill get lime with a bold font. The
            ' end-month label follows the lock decision made in SetUserPublicExpenseData.
            Me.lbl_KouhiKind.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_KouhiKind.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            Me.lbl_SNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_SNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            If Me.idt_EToshitsuki.Enabled Then
                Me.lbl_SyuryoNengetsu.BackColor = System.Drawing.Color.Lime
                Me.lbl_SyuryoNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_SyuryoNengetsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                Me.lbl_SyuryoNengetsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
            Me.lbl_Futansya.BackColor = System.Drawing.Color.Lime
            Me.lbl_Futansya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_Jukyusya.BackColor = System.Drawing.Color.Lime
            Me.lbl_Jukyusya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        End If

        ' The law-number combo is reset to a white background whatever the reference mode.
        SetComboBoxBackColor(System.Drawing.Color.White, icmb_Select)
    End Sub
    '*************************************************
    '項目：公費一覧の削除ボタン
    '機能：削除の確認メッセージを表示し、「はい」の場合、選択された公費の削除処理をする
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub btn_Delete3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Delete3.Click
        ' Only a Yes to QKC003 removes anything. The grid is then rebuilt from currentUser rather
        ' than by deleting the row in place, so the list and the user object stay in step.
        If MessageBoxViewer.ShowDialog("QKC003") = System.Windows.Forms.DialogResult.Yes Then
            currentUser.RemoveUserPublicExpense(GetSelectedUserPublicExpense())
            SetUserPublicExpense(currentUser)
            SetUserPublicExpenseDefaultMode()
        End If
    End Sub
    '*************************************************
    '項目：受給者番号のイベント
    '機能：受給者番が更新され場合、公費一覧ボタンを表示する
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub ied_JukyusyaNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_JukyusyaNo.TextChanged
        ' Text changes are counted as edits only when they do not come from loading a row in
        ' update mode.
        If (Not userPublicExpenseUpdateing) Then
            setUserPublicExpenseIetmChangedMode()
        End If
    End Sub
    '*************************************************
    '項目：公費一覧のダブルクリックイベント
    '機能：更新ボタンを実行する
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub spr_KouhiList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_KouhiList.CellDoubleClick
        ' A negative row index means the header was double-clicked. Focus moves to btn_Down3 and
        ' no row is loaded.
        If e.RowIndex < 0 Then
            Me.ActiveControl = Me.btn_Down3
            Exit Sub
        End If
        ' The clicked row's first cell becomes the only selected cell before the update handler
        ' runs. The same sender and event arguments are passed straight through.
        spr_KouhiList.ClearSelection()
        spr_KouhiList.Rows(e.RowIndex).Cells(0).Selected = True
        Call btn_Up3_Click(sender, e)
    End Sub
    '*************************************************
    '項目：公費一覧のシングルクリックのイベント
    '機能：選択行を設定する
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub spr_KouhiList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_KouhiList.CellClick
        If e.RowIndex < 0 Then
            Return
        End If
        spr_KouhiList.ClearSelection()
        spr_KouhiList.Rows(e.RowIndex).Cells(0).Selected = True
    End Sub
    '*************************************************
    '項目：公費一覧のカーソルの位置が変更されるイベント
    '機能：現時点にカーソルのある行が最新かどうかを判断し、削除ボタンを設定する
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '*************************************************
    Private Sub spr_KouhiList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spr_KouhiList.SelectionChanged
        ' The delete button is re-evaluated only outside editing and only when rows exist. The
        ' RowCount check keeps CurrentRow from being read on an empty grid. IsRecentService
        ' decides whether the current row may be deleted.
        If Not userPublicExpenseEditting AndAlso spr_KouhiList.RowCount > 0 Then
            Dim iDx As Integer = spr_KouhiList.CurrentRow.Index
        If Me.IsRecentService(iDx) Then
            btn_Delete3.Enabled = True
        Else
            btn_Delete3.Enabled = False
        End If
        End If
    End Sub
    '*************************************************
    '項目：戻るボタン
    '機能：本人負担情報のタブに移動する
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub btn_BackKouhi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_BackKouhi.Click
        ' Tab indexes are positional. Reordering the pages of tab_Main changes where this and the
        ' other navigation buttons go.
        tab_Main.SelectedIndex = 3
    End Sub
    '*************************************************
    '項目：進むボタン
    '機能：需給者証情報タブに移動する
    '引数：押されたボタンオブジェクト、呼び出し元からのパラメータ(固定)
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub btn_GoJusyochi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_GoJusyochi.Click
        tab_Main.SelectedIndex = 5
    End Sub

#Region "介護保険負担割合証"

    ''' <summary>
    ''' Changing either the start or end month of the cost period is reported through
    ''' CheckedUserCostChangedMode, as the checkbox handlers are.
    ''' </summary>
    Private Sub ied_SNengetsu_Futan_DateChanged() Handles ied_SNengetsu_Futan.DateChanged
        CheckedUserCostChangedMode()
    End Sub

    Private Sub ied_ENengetsu_Futan_DateChanged() Handles ied_ENengetsu_Futan.DateChanged
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：食費限度額のチェックボックスのイベント
    '機能：食費限度額のチェックボックス狀
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_Syokuhi_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Syokuhi.CheckedChanged
        ' Each limit checkbox controls its amount box. Checking it seeds the amount with "0" and
        ' enables it. Unchecking it clears and disables the amount, so an unchecked limit never
        ' keeps a stale amount on screen.
        If (Me.chk_Syokuhi.Checked = True) Then
            Me.inm_SyokuhiGaku.Text = "0"
            Me.inm_SyokuhiGaku.Enabled = True
        Else
            Me.inm_SyokuhiGaku.Text = String.Empty
            Me.inm_SyokuhiGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：食費支給を制限されている者の食費に係る限度額のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_SyokuhiShisetsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SyokuhiShisetsu.CheckedChanged
        If (Me.chk_SyokuhiShisetsu.Checked = True) Then
            Me.inm_SyokuhiShisetsuGaku.Text = "0"
            Me.inm_SyokuhiShisetsuGaku.Enabled = True
        Else
            Me.inm_SyokuhiShisetsuGaku.Text = String.Empty
            Me.inm_SyokuhiShisetsuGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：食費支給を制限されている者の食費に係る限度額(短期入所)のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_SyokuhiTanki_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_SyokuhiTanki.CheckedChanged
        If (Me.chk_SyokuhiTanki.Checked = True) Then
            Me.inm_SyokuhiTankiGaku.Text = "0"
            Me.inm_SyokuhiTankiGaku.Enabled = True
        Else
            Me.inm_SyokuhiTankiGaku.Text = String.Empty
            Me.inm_SyokuhiTankiGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：居住費限度額の個室のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_UnitKoshitsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_UnitKoshitsu.CheckedChanged
        If (Me.chk_UnitKoshitsu.Checked = True) Then
            Me.inm_UnitGaku.Text = "0"
            Me.inm_UnitGaku.Enabled = True
        Else
            Me.inm_UnitGaku.Text = String.Empty
            Me.inm_UnitGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：居住費限度額の準個室のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_UnitJunKoshitsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_UnitJunKoshitsu.CheckedChanged
        If (Me.chk_UnitJunKoshitsu.Checked = True) Then
            Me.inm_UnitJunGaku.Text = "0"
            Me.inm_UnitJunGaku.Enabled = True
        Else
            Me.inm_UnitJunGaku.Text = String.Empty
            Me.inm_UnitJunGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：ユニット型介護老人保健施設等に係る人権費のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_JuraiTokuyou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_JuraiTokuyou.CheckedChanged
        If (Me.chk_JuraiTokuyou.Checked = True) Then
            Me.inm_JuraiTokuGaku.Text = "0"
            Me.inm_JuraiTokuGaku.Enabled = True
        Else
            Me.inm_JuraiTokuGaku.Text = String.Empty
            Me.inm_JuraiTokuGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：ユニット型準個室に係る人権費のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_JuraiRouRyou_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_JuraiRouRyou.CheckedChanged
        If (Me.chk_JuraiRouRyou.Checked = True) Then
            Me.inm_JuraiRouRyouGaku.Text = "0"
            Me.inm_JuraiRouRyouGaku.Enabled = True
        Else
            Me.inm_JuraiRouRyouGaku.Text = String.Empty
            Me.inm_JuraiRouRyouGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub
    '*************************************************
    '項目：多床室に係る人権費のチェックボックスのイベント
    '機能：
    '引数：なし
    '戻値：なし
    '備考：
    '***************************************************
    Private Sub chk_Tasyoshitsu_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_Tasyoshitsu.CheckedChanged
        If (Me.chk_Tasyoshitsu.Checked = True) Then
            Me.inm_TasyoshitsuGaku.Text = "0"
            Me.inm_TasyoshitsuGaku.Enabled = True
        Else
            Me.inm_TasyoshitsuGaku.Text = String.Empty
            Me.inm_TasyoshitsuGaku.Enabled = False
        End If
        CheckedUserCostChangedMode()
    End Sub

    ''' <summary>
    ''' Unlike the checkbox handlers above, the three numbered large-room checkboxes do not call
    ''' CheckedUserCostChangedMode. Toggling one of them only changes its amount box.
    ''' </summary>
    Private Sub chk_Tasyoshitsu1_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Tasyoshitsu1.CheckedChanged
        If (Me.chk_Tasyoshitsu1.Checked = True) Then
            Me.inm_TasyoshitsuGaku1.Text = "0"
            Me.inm_TasyoshitsuGaku1.Enabled = True
        Else
            Me.inm_TasyoshitsuGaku1.Text = String.Empty
            Me.inm_TasyoshitsuGaku1.Enabled = False
        End If
    End Sub

    Private Sub chk_Tasyoshitsu2_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Tasyoshitsu2.CheckedChanged
        If (Me.chk_Tasyoshitsu2.Checked = True) Then
            Me.inm_TasyoshitsuGaku2.Text = "0"
            Me.inm_TasyoshitsuGaku2.Enabled = True
        Else
            Me.inm_TasyoshitsuGaku2.Text = String.Empty
            Me.inm_TasyoshitsuGaku2.Enabled = False
        End If
    End Sub

    Private Sub chk_Tasyoshitsu3_CheckedChanged(sender As Object, e As EventArgs) Handles chk_Tasyoshitsu3.CheckedChanged
        If (Me.chk_Tasyoshitsu3.Checked = True) Then
            Me.inm_TasyoshitsuGaku3.Text = "0"
            Me.inm_TasyoshitsuGaku3.Enabled = True
        Else
            Me.inm_TasyoshitsuGaku3.Text = String.Empty
            Me.inm_TasyoshitsuGaku3.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Field backgrounds are reset to white before validation starts. Any failure raised during
    ''' these checks ends btn_Down4_Click before the cost object is assembled or saved.
    ''' </summary>
    Private Sub CheckUserCostData()

        Me.SetUserCostAllControlBackColor(System.Drawing.Color.White)

        UIDataValidator.CheckRequire(Me.ied_SNengetsu_Futan)
        UIDataValidator.CheckRequire(Me.ied_ENengetsu_Futan)

        ' The start month is checked against the fixed bound "20000401" and the end month against
        ' "201504". Both literals are passed to the validator as written.
        UIDataValidator.CheckStartRange(Me.ied_SNengetsu_Futan, "20000401")
        UIDataValidator.CheckEndRange201504(Me.ied_ENengetsu_Futan, "201504")

        UIDataValidator.CheckRange(Me.ied_SNengetsu_Futan, Me.ied_ENengetsu_Futan, "終了年月", "開始年月")
        UIDataValidator.CheckStartAndEndRange(Me.ied_SNengetsu_Futan, Me.ied_ENengetsu_Futan)
        UIDataValidator.CheckStartAndEndRange2(Me.ied_SNengetsu_Futan, Me.ied_ENengetsu_Futan)
        ' Overlap is checked against every grid row only when a new cost is being added. While
        ' editing, the row being edited is itself in the grid and would overlap with itself. Each
        ' row's column 0 is converted as a start date (True) and column 1 as an end date (False),
        ' and any clash is reported as WKW014.
        If Not userCostEditting Then
            For index As Integer = 0 To Me.spr_FutanList.RowCount - 1

                Dim dStart As String = Util.DateUtil.ToDominicalDate(Me.spr_FutanList.Rows(index).Cells(0).Value, True)
                Dim dEnd As String = Util.DateUtil.ToDominicalDate(Me.spr_FutanList.Rows(index).Cells(1).Value, False)
                UIDataValidator.CheckOverlapping(Me.ied_SNengetsu_Futan, Me.ied_ENengetsu_Futan, dStart, dEnd, "WKW014")

            Next
        End If
    End Sub

    ''' <summary>
    ''' Builds a new UserFoodResidenceCost from the input controls. Each limit is a (checked,
    ''' amount) pair. Which limits come from the form and which are stored as (False, 0) depends on
    ''' the end month.
    ''' </summary>
    Private Function AssembleUserFoodResidenceCost() As UserFoodResidenceCost

        Dim _UserFoodResidenceCost As New UserFoodResidenceCost

        _UserFoodResidenceCost.SetStartMonth(Util.DateUtil.ToDominicalMonth(Me.ied_SNengetsu_Futan.JapaneseDate))
        _UserFoodResidenceCost.SetEndMonth(Util.DateUtil.ToDominicalMonth(Me.ied_ENengetsu_Futan.JapaneseDate))

        '2021年4月から2021年7月適用処理分岐
        If Util.DateUtil.ToDominicalMonth(Me.ied_ENengetsu_Futan.JapaneseDate) <= "202107" Then
        ' Convert.ToInt16 limits every amount to the range -32768 to 32767. A larger value raises
        ' OverflowException, which the Catch blocks in btn_Down4_Click do not handle.
        _UserFoodResidenceCost.SetFoodLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_Syokuhi.Checked, Convert.ToInt16(Me.inm_SyokuhiGaku.Value)))
        _UserFoodResidenceCost.SetFoodShisetsuLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(False, Convert.ToInt16(0)))
        _UserFoodResidenceCost.SetFoodTankiLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(False, Convert.ToInt16(0)))
        Else
            _UserFoodResidenceCost.SetFoodLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(False, Convert.ToInt16(0)))
            _UserFoodResidenceCost.SetFoodShisetsuLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_SyokuhiShisetsu.Checked, Convert.ToInt16(Me.inm_SyokuhiShisetsuGaku.Value)))
            _UserFoodResidenceCost.SetFoodTankiLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_SyokuhiTanki.Checked, Convert.ToInt16(Me.inm_SyokuhiTankiGaku.Value)))
        End If
        _UserFoodResidenceCost.SetUnitPrivateRoomLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_UnitKoshitsu.Checked, Convert.ToInt16(Me.inm_UnitGaku.Value)))
        _UserFoodResidenceCost.SetUnitSemiprivateRoomLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_UnitJunKoshitsu.Checked, Convert.ToInt16(Me.inm_UnitJunGaku.Value)))
        _UserFoodResidenceCost.SetPrivateTokuyouLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_JuraiTokuyou.Checked, Convert.ToInt16(Me.inm_JuraiTokuGaku.Value)))
        _UserFoodResidenceCost.SetPrivateRoukenLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_JuraiRouRyou.Checked, Convert.ToInt16(Me.inm_JuraiRouRyouGaku.Value)))
        ' Up to an end month of 202607 a single large-room limit is stored. Later periods store
        ' three separate large-room limits instead. The setters of the branch not taken are never
        ' called, so those fields keep the values a new UserFoodResidenceCost starts with.
        If Util.DateUtil.ToDominicalMonth(Me.ied_ENengetsu_Futan.JapaneseDate) <= "202607" Then
            _UserFoodResidenceCost.SetLargeRoomLimitCost(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_Tasyoshitsu.Checked, Convert.ToInt16(Me.inm_TasyoshitsuGaku.Value)))
        Else
            _UserFoodResidenceCost.SetLargeRoomLimitCost1(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_Tasyoshitsu1.Checked, Convert.ToInt16(Me.inm_TasyoshitsuGaku1.Value)))
            _UserFoodResidenceCost.SetLargeRoomLimitCost2(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_Tasyoshitsu2.Checked, Convert.ToInt16(Me.inm_TasyoshitsuGaku2.Value)))
            _UserFoodResidenceCost.SetLargeRoomLimitCost3(New Business.Ledger.MUser.TO.UserLimitCost(Me.chk_Tasyoshitsu3.Checked, Convert.ToInt16(Me.inm_TasyoshitsuGaku3.Value)))
        End If
        Return _UserFoodResidenceCost

    End Function

    ''' <summary>
    ''' The steps run in this order: validate, assemble, then add (new) or modify (editing, after
    ''' QKC009). After that the grid is rebuilt from currentUser, the saved entry is reselected and
    ''' the form returns to default mode. Answering No to QKC009 returns with edit mode still
    ''' active.
    ''' </summary>
    Private Sub btn_Down4_Click(sender As Object, e As EventArgs) Handles btn_Down4.Click

        Try
            Me.CheckUserCostData()
            Dim _UserFoodResidenceCost As UserFoodResidenceCost = Me.AssembleUserFoodResidenceCost
            If userCostEditting Then
                If MessageBoxViewer.ShowDialog("QKC009") = System.Windows.Forms.DialogResult.Yes Then
                    currentUser.ModifyUserFoodResidenceCost(_UserFoodResidenceCost)
                Else
                    Return
                End If
            Else
                currentUser.AddUserFoodResidenceCost(_UserFoodResidenceCost)
            End If

            Me.SetUserFoodResidenceCost(currentUser)
            SelectUserFoodResidenceCostRow(_UserFoodResidenceCost)
            SetUserCostDefaultMode()
        Catch ex As InvalidDataException
            ' Validation errors carry a message code, optional message parameters and optionally
            ' the control at fault. The message uses the parameters when they are present, and
            ' focus then moves to the control so the user can correct it.
            If ex.GetParams IsNot Nothing Then
                MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode)
            End If
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            ' Errors raised by the business layer on add or modify are shown through the generic
            ' error dialog. The form is left in its current mode.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the inputs and backgrounds, disables delete and marks a cost edit as in progress.
    ''' Taking spr_FutanList out of the tab order keeps Tab inside the input group while editing. In
    ''' reference mode the input group is disabled, so the loaded row can be viewed but not changed.
    ''' </summary>
    Private Sub SetUserCostUpdateMode()

        ClearUserCostData()
        Me.SetUserCostAllControlBackColor(System.Drawing.Color.White)

        Me.btn_Delete4.Enabled = False

        userCostEditting = True
        Me.spr_FutanList.TabStop = False

        If strIsRef Then
            Me.grp_Futan.Enabled = False
        Else
            Me.grp_Futan.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the cost inputs from the current row of spr_FutanList. It relies on
    ''' SetUserCostUpdateMode having cleared the inputs first, because it only sets the limits whose
    ''' IsTarget is true and leaves all others as cleared.
    ''' </summary>
    Private Sub SetUserFoodResidenceCostData()
        Dim c As Integer = Me.spr_FutanList.CurrentRow.Index
        ' Columns 0 and 1 hold the start and end months as Japanese-era date strings, which are
        ' assigned directly to the date controls.
        Me.ied_SNengetsu_Futan.JapaneseDate = DirectCast(Me.spr_FutanList.Rows(c).Cells(0).Value, String)
        Me.ied_ENengetsu_Futan.JapaneseDate = DirectCast(Me.spr_FutanList.Rows(c).Cells(1).Value, String)

        ' Only row 0 gets an editable end month; on every other row both months are locked. Unlike
        ' the public expense list, no neighbouring rows are compared.
        If c.ToString().Equals("0") Then
            Me.ied_SNengetsu_Futan.Enabled = False
            Me.ied_ENengetsu_Futan.Enabled = True
        Else
            Me.ied_SNengetsu_Futan.Enabled = False
            Me.ied_ENengetsu_Futan.Enabled = False
        End If

        ' Column 14 holds the UserFoodResidenceCost object that the row displays.
        Dim _UserFoodResidenceCost As UserFoodResidenceCost = Me.spr_FutanList.Rows(c).Cells(14).Value

        If _UserFoodResidenceCost.GetFoodLimitCost.IsTarget Then
            ' Setting Checked fires the checkbox handler, which writes "0" into the amount box.
            ' The stored cost has to be assigned after this line, or it would be overwritten.
            Me.chk_Syokuhi.Checked = True
            Me.inm_SyokuhiGaku.Text = _UserFoodResidenceCost.GetFoodLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetFoodShisetsuLimitCost.IsTarget Then
            Me.chk_SyokuhiShisetsu.Checked = True
            Me.inm_SyokuhiShisetsuGaku.Text = _UserFoodResidenceCost.GetFoodShisetsuLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetFoodTankiLimitCost.IsTarget Then
            Me.chk_SyokuhiTanki.Checked = True
            Me.inm_SyokuhiTankiGaku.Text = _UserFoodResidenceCost.GetFoodTankiLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetUnitPrivateRoomLimitCost.IsTarget Then
            Me.chk_UnitKoshitsu.Checked = True
            Me.inm_UnitGaku.Text = _UserFoodResidenceCost.GetUnitPrivateRoomLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetUnitSemiprivateRoomLimitCost.IsTarget Then
            Me.chk_UnitJunKoshitsu.Checked = True
            Me.inm_UnitJunGaku.Text = _UserFoodResidenceCost.GetUnitSemiprivateRoomLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetPrivateTokuyouLimitCost.IsTarget Then
            Me.chk_JuraiTokuyou.Checked = True
            Me.inm_JuraiTokuGaku.Text = _UserFoodResidenceCost.GetPrivateTokuyouLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetPrivateRoukenLimitCost().IsTarget Then
            Me.chk_JuraiRouRyou.Checked = True
            Me.inm_JuraiRouRyouGaku.Text = _UserFoodResidenceCost.GetPrivateRoukenLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetLargeRoomLimitCost.IsTarget Then
            Me.chk_Tasyoshitsu.Checked = True
            Me.inm_TasyoshitsuGaku.Text = _UserFoodResidenceCost.GetLargeRoomLimitCost.GetCost()
        End If
        If _UserFoodResidenceCost.GetLargeRoomLimitCost1.IsTarget Then
            Me.chk_Tasyoshitsu1.Checked = True
            Me.inm_TasyoshitsuGaku1.Text = _UserFoodResidenceCost.GetLargeRoomLimitCost1.GetCost()
        End If
        If _UserFoodResidenceCost.GetLargeRoomLimitCost2.IsTarget Then
            Me.chk_Tasyoshitsu2.Checked = True
            Me.inm_TasyoshitsuGaku2.Text = _UserFoodResidenceCost.GetLargeRoomLimitCost2.GetCost()
        End If
        If _UserFoodResidenceCost.GetLargeRoomLimitCost3.IsTarget Then
            Me.chk_Tasyoshitsu3.Checked = True
            Me.inm_TasyoshitsuGaku3.Text = _UserFoodResidenceCost.GetLargeRoomLimitCost3.GetCost()
        End If
    End Sub

    Private Sub btn_Up4_Click(sender As Object, e As EventArgs) Handles btn_Up4.Click

        ' Uses the same confirmation rules as btn_Up3_Click. No updating flag is set here, so the
        ' change events raised while loading go through CheckedUserCostChangedMode.
        If strIsRef Then
            SetUserCostUpdateMode()
        Else
            If userCostEditting = True Then
                If MessageBoxViewer.ShowDialog("QKC002") = System.Windows.Forms.DialogResult.Yes Then
                    SetUserCostUpdateMode()
                Else
                    Exit Sub
                End If
            Else
                SetUserCostUpdateMode()
            End If
        End If

        SetUserFoodResidenceCostData()
        If Not strIsRef Then
            Me.lbl_StartMonth_Futan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_StartMonth_Futan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

            ' The end-month label is highlighted lime and bold only when
            ' SetUserFoodResidenceCostData left its date control enabled, that is, only for row 0.
            If Me.ied_ENengetsu_Futan.Enabled Then
                Me.lbl_EndMonth_Futan.BackColor = System.Drawing.Color.Lime
                Me.lbl_EndMonth_Futan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_EndMonth_Futan.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                Me.lbl_EndMonth_Futan.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the object stored in column 14 of the current row. The grid must have a current row.
    ''' </summary>
    Private Function GetSelectedUserFoodResidenceCost() As UserFoodResidenceCost
        Dim c As Integer = Me.spr_FutanList.CurrentRow.Index

        Return Me.spr_FutanList.Rows(c).Cells(14).Value
    End Function

    Private Sub btn_Delete4_Click(sender As Object, e As EventArgs) Handles btn_Delete4.Click
        ' After a Yes to QKC003 the entry is removed from currentUser, and the grid is rebuilt
        ' from the user object.
        If MessageBoxViewer.ShowDialog("QKC003") = System.Windows.Forms.DialogResult.Yes Then
            currentUser.RemoveUserFoodResidenceCost(GetSelectedUserFoodResidenceCost())
            SetUserFoodResidenceCost(currentUser)
            SetUserCostDefaultMode()
        End If
    End Sub

    Private Sub spr_FutanList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_FutanList.CellDoubleClick
        ' A double-click on the header row moves focus to the save button and loads nothing.
        If e.RowIndex < 0 Then
            Me.ActiveControl = Me.btn_Down4
            Exit Sub
        End If
        spr_FutanList.ClearSelection()
        spr_FutanList.Rows(e.RowIndex).Cells(0).Selected = True
        Call btn_Up4_Click(sender, e)
    End Sub

    Private Sub spr_FutanList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_FutanList.CellClick
        If e.RowIndex < 0 Then
            Return
        End If
        spr_FutanList.ClearSelection()
        spr_FutanList.Rows(e.RowIndex).Cells(0).Selected = True
    End Sub

    Private Sub spr_FutanList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spr_FutanList.SelectionChanged
        ' Delete is enabled only for the row at index 0, the same row whose end month can be
        ' edited. All other rows have their delete button disabled. The RowCount check keeps
        ' CurrentRow from being read on an empty grid.
        If Not userCostEditting AndAlso spr_FutanList.RowCount > 0 Then
            Dim iDx As Integer = spr_FutanList.CurrentRow.Index
        If iDx <= 0 Then
            btn_Delete4.Enabled = True
        Else
            btn_Delete4.Enabled = False
        End If
        End If
    End Sub

    Private Sub btn_BackFutan_Click(sender As Object, e As EventArgs) Handles btn_BackFutan.Click
        tab_Main.SelectedIndex = 4
    End Sub

    Private Sub btn_GoSyahuku_Click(sender As Object, e As EventArgs) Handles btn_GoSyahuku.Click
        tab_Main.SelectedIndex = 6
    End Sub

#End Region

    ''' <summary>
    ''' Either date in the Jusyochi section going through ChangedJusyochiMode counts as a change.
    ''' </summary>
    Private Sub ied_Snengetsu_Jusyochi_DateChanged() Handles ied_Snengetsu_Jusyochi.DateChanged
        ChangedJusyochiMode()
    End Sub

    Private Sub ied_Enengetsu_Jusyochi_DateChanged() Handles ied_Enengetsu_Jusyochi.DateChanged
        ChangedJusyochiMode()
    End Sub

    Private Sub icmb_HokensyaNo_Touroku_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_HokensyaNo_Touroku.KeyDown

        ' The Delete key clears the combo by setting SelectedIndex to -1. Without this there is no
        ' way to return it to an empty selection from the keyboard.
        If e.KeyCode = Keys.Delete Then
            icmb_HokensyaNo_Touroku.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Picking a different entry in the combo is treated as a change, in the same way as editing
    ''' the dates.
    ''' </summary>
    Private Sub icmb_HokensyaNo_Touroku_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_HokensyaNo_Touroku.SelectedIndexChanged
        ChangedJusyochiMode()
    End Sub

    ''' <summary>
    ''' Uses the same update-mode steps as SetUserCostUpdateMode, but applies the lime and bold
    ''' highlighting of the end month and the registration number label here rather than in a button
    ''' handler. Outside reference mode those two labels are always highlighted.
    ''' </summary>
    Private Sub SetJusyochiUpdateMode()

        ClearJusyochiData()
        Me.SetUserJusyochiAllControlBackColor(System.Drawing.Color.White)
        Me.btn_Delete6.Enabled = False

        userJusyochiEditting = True

        Me.spr_JusyochiList.TabStop = False

        If strIsRef Then
            Me.grp_JusyochiInfo.Enabled = False
        Else
            Me.grp_JusyochiInfo.Enabled = True

            Me.lbl_Enengetsu_Jusyochi.BackColor = System.Drawing.Color.Lime
            Me.lbl_Enengetsu_Jusyochi.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Me.lbl_HokensyaNo_Touroku.BackColor = System.Drawing.Color.Lime
            Me.lbl_HokensyaNo_Touroku.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        End If

    End Sub

End Class
End Namespace
