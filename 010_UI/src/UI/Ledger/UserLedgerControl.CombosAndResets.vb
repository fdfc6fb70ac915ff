' Fills this form's combo boxes from UserLedgerDataController, loads the Syahuku grid from the
' current user, and returns each editing section (insurance, care state, public expense, service,
' Syahuku) to its default empty state. Every combo keeps its display text in Items and a parallel
' value in SubItems under the same index. Several combos start with a blank entry at index 0, so
' the checks use SelectedIndex > 0 to mean a real choice. Label styling shows which inputs need
' attention: Lime with bold marks them, and pale cyan with regular weight is the resting look. The
' methods share currentUser, the per-section editing flags and strIsRef, and currentUser must be
' set before SetPublicExpenseData or SetUserPublicExpenseDefaultMode runs because both read
' IsLifeInsurance from it without a null check.
Imports UI.Util.TypeConvertUtil
Imports UI.Util.DateUtil
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MInsurance.TO
Imports Business.Ledger.MUser
Imports Business.Master.TO
Imports UI.Util


Namespace UI.Ledger
    Partial Public Class UserLedgerControl
        Inherits System.Windows.Forms.Form
        Implements IMenuClosingHandler

        ''' <summary>
        ''' ユーザー住所地情報の選択行
        ''' </summary>
        Private Sub SelectUserJusyochiInfoRow(ByVal userJusyochiInfo As UserJusyochi)
            For Index As Integer = 0 To spr_JusyochiList.RowCount - 1
                If ToDominicalMonth(CStr(spr_JusyochiList.Rows(Index).Cells(0).Value)).Equals(userJusyochiInfo.GetNinteiStart2Date) Then
                    Me.SelectUserJusyochiInfoRow(Index)
                    Exit For
                End If
            Next Index
        End Sub
        ''' <summary>
        ''' 個別社福軽減情報一覧のセット
        ''' </summary>
        Private Sub SetUserSocialWelfareReduction(ByVal user As User)
            ' Storing the user here is what later code relies on: setUserInsuranceLabelMode,
            ' SetPublicExpenseData and SetUserPublicExpenseDefaultMode all read currentUser.
            Me.currentUser = user
            Dim userSocialWelfareReductions As IList = currentUser.GetUserSocialWelfareReductions
            With Me.spr_SyahukuList
                ' Setting RowCount to zero first drops every old row, so no values from a
                ' previously shown user remain before the grid is resized to the new list.
                .RowCount = 0
                .RowCount = userSocialWelfareReductions.Count
                Dim count As Integer = 0
                For count = 0 To userSocialWelfareReductions.Count - 1
                    Dim userSocialWelfareReduction As UserSocialWelfareReduction = userSocialWelfareReductions(count)
                    .Rows(count).Cells(0).Value = ToJapaneseMonth(userSocialWelfareReduction.GetStartMonth)
                    .Rows(count).Cells(1).Value = ToJapaneseMonth(userSocialWelfareReduction.GetEndMonth)
                    ' The claim insurance number is stored with a two-character prefix
                    ' (SetClaimInsuranceData adds "00"), so this takes the six characters after
                    ' it. For example, "00123456" gives "123456". A value shorter than eight
                    ' characters makes Substring throw.
                    .Rows(count).Cells(2).Value = userSocialWelfareReduction.GetClaimInsuranceNo.Substring(2, 6)
                    ' The rate is stored in thousandths, and the "%" format multiplies by 100. For
                    ' example, 125 becomes 0.125 and is shown as "12.5%", and 50 becomes 0.05 and
                    ' is shown as "5.0%".
                    .Rows(count).Cells(3).Value = Format(userSocialWelfareReduction.GetReductionRate / 1000, "##0.0%")
                    .Rows(count).Cells(4).Value = userSocialWelfareReduction.GetReferenceColumn
                    ' The last column keeps the whole UserSocialWelfareReduction object, so a
                    ' selected row can be turned back into its record without parsing the display
                    ' text.
                    .Rows(count).Cells(5).Value = userSocialWelfareReduction
                Next count
            End With
            ' With at least one row, the first row is selected and the call-up and delete buttons
            ' are enabled. An empty list disables both, so neither can act on a missing row.
            If Me.spr_SyahukuList.RowCount > 0 Then
                Me.SelectUserSocialWelfareReductionRow(0)
                Me.btn_Up5.Enabled = True
                Me.btn_Delete5.Enabled = True
            Else
                Me.btn_Up5.Enabled = False
                Me.btn_Delete5.Enabled = False
            End If
        End Sub
        ''' <summary>
        ''' 社福軽減行選択時の処理
        ''' </summary>
        Private Sub SelectUserSocialWelfareReductionRow(ByVal rowIndex As Integer)
            ' Clearing first guarantees that SelectedRows(0) below is the requested row, which is
            ' then scrolled to the top of the visible area.
            Me.spr_SyahukuList.ClearSelection()
            Me.spr_SyahukuList.Rows(rowIndex).Selected = True
            Me.spr_SyahukuList.Rows(rowIndex).Cells(0).Selected = True
            Me.spr_SyahukuList.FirstDisplayedScrollingRowIndex = Me.spr_SyahukuList.SelectedRows(0).Index
            ' Delete stays enabled only while the first row (index 0) is selected; selecting any
            ' later row disables it.
            If rowIndex > 0 Then
                btn_Delete5.Enabled = False
            Else
                btn_Delete5.Enabled = True
            End If
        End Sub


        ''' <summary>
        ''' Unlike most of the other combos, this one has no blank entry at index 0, so every index
        ''' is a real value. The name is displayed and the code is kept as the subitem.
        ''' </summary>
        Private Sub SetKyufuritsu()
            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim Kyufuritsus As IList = dc.GetKyufuritsu
            Me.icmb_Kyufuritsu.Clear()
            For Index As Integer = 0 To Kyufuritsus.Count - 1
                Dim Kyufuritsu As Business.ControlMaster.TO.CodeName = Kyufuritsus(Index)
                ' Items.Add returns the new item's index, and that index keys the matching
                ' SubItems entry so display text and value stay paired.
                Dim itemIndex As Integer = Me.icmb_Kyufuritsu.Items.Add(Kyufuritsu.GetName)
                Me.icmb_Kyufuritsu.SubItems.Add(itemIndex, Kyufuritsu.GetCode)
            Next Index
        End Sub


        Private Sub SetCareStateData()

            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim states As IList = dc.GetCareStates
            Me.icmb_KaigoCondition.Clear()
            ' The blank entry at index 0 is what lets setUserCareStateIetmChangedMode treat
            ' SelectedIndex > 0 as "a state was chosen".
            Me.icmb_KaigoCondition.Items.Add(String.Empty)
            Me.icmb_KaigoCondition.SubItems.Add(0, String.Empty)
            For count As Integer = 0 To states.Count - 1
                Dim state As Business.ControlMaster.TO.CodeName = states(count)
                Dim itemIndex As Integer = Me.icmb_KaigoCondition.Items.Add(state.GetName)
                Me.icmb_KaigoCondition.SubItems.Add(itemIndex, state.GetCode)
            Next count
        End Sub

        'COMBO_DATA_SET
        Private Sub SetPublicExpenseData()

            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim publicExpenses As IList = dc.GetPublicExpenses
            Dim allPublicExpenses As IList = dc.GetAllPublicExpenses
            ' Both lists are kept in fields so other code of this form can use them after the
            ' combo is built.
            Me.currentPublicExpenses = publicExpenses
            Me.allPublicExpenses = allPublicExpenses
            Me.icmb_Select.Clear()
            Me.icmb_Select.Items.Add(String.Empty)
            Me.icmb_Select.SubItems.Add(0, String.Empty)
            ' For a user with IsLifeInsurance, the options come from the full list and are limited
            ' to entries flagged IsOnlyLifeInsuranceWithPublicExpense. Otherwise every entry of
            ' the current list is offered as it is.
            If Me.currentUser.IsLifeInsurance Then
                Dim currentPublicExpense As PublicExpense = Nothing
                For Each publicExpense As PublicExpense In allPublicExpenses
                    If publicExpense.IsOnlyLifeInsuranceWithPublicExpense Then
                        ' Only repeats of the last added law number are skipped, so duplicates
                        ' collapse only when they are adjacent. For example, law numbers 12, 12,
                        ' 25 give two entries (the first 12 and 25), while 12, 25, 12 would give
                        ' three.
                        If currentPublicExpense Is Nothing OrElse Not currentPublicExpense.GetLawNo.Equals(publicExpense.GetLawNo) Then
                            Dim optionText As String = publicExpense.GetLawNo + ":" + publicExpense.GetName
                            Dim itemIndex As Integer = Me.icmb_Select.Items.Add(optionText)
                            ' The subitem is the PublicExpense object itself, not a code string.
                            Me.icmb_Select.SubItems.Add(itemIndex, publicExpense)
                            currentPublicExpense = publicExpense
                        End If
                    End If
                Next
            Else
                For Each publicExpense As PublicExpense In publicExpenses
                    Dim optionText As String = publicExpense.GetLawNo + ":" + publicExpense.GetName
                    Dim itemIndex As Integer = Me.icmb_Select.Items.Add(optionText)
                    Me.icmb_Select.SubItems.Add(itemIndex, publicExpense)
                Next
            End If

        End Sub
        ''' <summary>
        ''' 社福軽減・保険者番号コンボボックス設定
        ''' </summary>
        Private Sub SetClaimInsuranceData()
            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim Insurances As IList = dc.GetRecentInsurances
            Me.icmb_HokensyaNo_Syahuku.Clear()
            Me.icmb_HokensyaNo_Syahuku.Items.Add(String.Empty)
            Me.icmb_HokensyaNo_Syahuku.SubItems.Add(0, String.Empty)
            For count As Integer = 0 To Insurances.Count - 1
                Dim insurance As Business.Ledger.MInsurance.TO.Insurance = Insurances(count)
                Dim optionText As String = insurance.GetInsuranceNo + ":" + insurance.GetInsuranceName
                Dim itemIndex As Integer = Me.icmb_HokensyaNo_Syahuku.Items.Add(optionText)
                ' The value gets a "00" prefix, which is why the Syahuku grid strips the first two
                ' characters with Substring(2, 6) when it displays the number.
                Me.icmb_HokensyaNo_Syahuku.SubItems.Add(itemIndex, "00" + insurance.GetInsuranceNo)
            Next count
            ' -1 leaves nothing selected at all, not even the blank entry at index 0.
            Me.icmb_HokensyaNo_Syahuku.SelectedIndex = -1
        End Sub

        ''' <summary>
        ''' 公費登録・保険者番号コンボボックス設定
        ''' </summary>
        Private Sub SetHokensyaNoData()
            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim Insurances As IList = dc.GetSingleInsurances
            Me.icmb_HokensyaNo_Touroku.Clear()
            Me.icmb_HokensyaNo_Touroku.Items.Add(String.Empty)
            Me.icmb_HokensyaNo_Touroku.SubItems.Add(0, String.Empty)
            For count As Integer = 0 To Insurances.Count - 1
                Dim insurance As Business.Ledger.MInsurance.TO.Insurance = Insurances(count)
                Dim optionText As String = insurance.GetInsuranceNo + ":" + insurance.GetInsuranceName
                Dim itemIndex As Integer = Me.icmb_HokensyaNo_Touroku.Items.Add(optionText)
                ' Unlike the Syahuku combo, the insurance number is stored here without a prefix.
                Me.icmb_HokensyaNo_Touroku.SubItems.Add(itemIndex, insurance.GetInsuranceNo)
            Next count
            Me.icmb_HokensyaNo_Touroku.SelectedIndex = -1
        End Sub
        '区分No
        Private Sub SetCreationTypeData()

            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim creationTypes As IList = dc.GetCreationTypes
            Me.icmb_KubunNo.Clear()
            Me.icmb_KubunNo.Items.Add(String.Empty)
            Me.icmb_KubunNo.SubItems.Add(0, String.Empty)
            For count As Integer = 0 To creationTypes.Count - 1
                Dim creationType As Business.ControlMaster.TO.CodeName = creationTypes(count)
                Dim itemIndex As Integer = Me.icmb_KubunNo.Items.Add(creationType.GetName)
                ' The subitem is the whole CodeName object rather than only its code.
                Me.icmb_KubunNo.SubItems.Add(itemIndex, creationType)
            Next
        End Sub
        '担当事業所
        Private Sub SetSupportOfficeData()

            Dim dc As New Controller.Ledger.UserLedgerDataController
            Dim supportOffices As IList = dc.GetSupportOffices
            Me.icmb_Jigyosyo.Clear()
            ' This combo has no blank entry, so index 0 is already a real office. The Office
            ' object is kept as the subitem.
            For Each supportOffice As Business.Ledger.MOffice.TO.Office In supportOffices
                Dim optionText As String = supportOffice.GetOfficeNo + ":" + supportOffice.GetOfficeName
                Dim itemIndex As Integer = Me.icmb_Jigyosyo.Items.Add(optionText)
                Me.icmb_Jigyosyo.SubItems.Add(itemIndex, supportOffice)
            Next
        End Sub

        '保険情報
        ''' <summary>
        ''' ユーザー保険のデフォルトモード
        ''' </summary>
        Private Sub SetUserInsuranceDefaultMode()
            ' The order matters because setUserInsuranceLabelMode reads userInsurancesEditting and
            ' the field values. The fields are cleared and the flag is reset first so that the
            ' labels reflect the default state.
            Me.ClearUserInsuranceData()
            Me.ied_SNengetsu.Enabled = True
            Me.ied_ENengetsu.Enabled = True
            Me.SetUserInsuranceAllControlBackColor(Color.White)
            Me.userInsurancesEditting = False
            Me.spr_HokenList.TabStop = True
            Me.btn_Down_Tip.SetToolTip(Me.btn_Down, "表示している保険情報を保存します")
            Me.btn_Up_Tip.SetToolTip(Me.btn_Up, "選択した保険情報を呼び出します")
            Me.setUserInsuranceLabelMode()
            ' The unentered-insurance label is changed only when strIsRef is False; in that case
            ' it shows only while the insurance grid has no rows.
            If (Not strIsRef) Then
                If Me.spr_HokenList.RowCount = 0 Then
                    Me.lbl_MinyuryokuHoken.Visible = True
                Else
                    Me.lbl_MinyuryokuHoken.Visible = False
                End If
            End If
        End Sub

        ''' <summary>
        ''' 保険情報・クリア
        ''' </summary>
        Private Sub ClearUserInsuranceData()

            Me.SetUserInsuranceAllControlBackColor(Color.White)
            ' These values are the baseline that setUserInsuranceLabelMode treats as unchanged:
            ' empty start and end dates and "90" in the Kyufuritsu combo. Changing one here
            ' without updating that check would change which labels get highlighted.
            Me.ied_SNengetsu.DominicalDate = String.Empty
            Me.ied_ENengetsu.DominicalDate = String.Empty
            Me.ied_SNengetsu.Gengou.SelectedIndex = 1
            Me.ied_ENengetsu.Gengou.SelectedIndex = 1
            Me.icmb_Kyufuritsu.Text = "90"
        End Sub

        ''' <summary>
        ''' 保険情報・ラベルモード
        ''' </summary>
        Private Sub setUserInsuranceLabelMode()
            ' While editing, the start label always stays plain. The end and Kyufuritsu labels are
            ' highlighted only when their input control is enabled, and the method returns before
            ' any user-based rule is applied.
            If userInsurancesEditting Then
                Me.lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                If Me.ied_ENengetsu.Enabled Then
                    Me.lbl_EndMonth.BackColor = Color.Lime
                    Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    Me.lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                End If
                If Me.icmb_Kyufuritsu.Enabled Then
                    Me.lbl_Kyufu.BackColor = Color.Lime
                    Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    Me.lbl_Kyufu.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75)
                End If
                Return
            End If

            ' With no user loaded, or a user with IsLifeInsurance, all three labels stay plain.
            If (IsNothing(Me.currentUser) OrElse currentUser.IsLifeInsurance) Then
                Me.lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                Me.lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                Me.lbl_Kyufu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75)
                Return
            End If

            ' With the main tab enabled, a user with no insurance records gets all three labels
            ' highlighted. Otherwise the labels are highlighted only when the fields differ from
            ' the cleared baseline, meaning either date is non-empty or Kyufuritsu is not "90".
            ' For example, right after ClearUserInsuranceData for a user with records, both dates
            ' are empty and the text is "90", so all three labels stay plain.
            If Me.tab_Main.Enabled Then
                '保険情報の有効期限を使わないようにした。最新情報として、日付でなく登録されているデータ数を判断基準にする
                If currentUser.GetUserInsurances().Count = 0 Then
                    Me.lbl_StartMonth.BackColor = Color.Lime
                    Me.lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                    Me.lbl_EndMonth.BackColor = Color.Lime
                    Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                    Me.lbl_Kyufu.BackColor = Color.Lime
                    Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                ElseIf (Not IsNothing(Me.ied_SNengetsu.DominicalDate) AndAlso Not String.IsNullOrEmpty(Me.ied_SNengetsu.DominicalDate)) OrElse _
                        (Not IsNothing(Me.ied_ENengetsu.DominicalDate) AndAlso Not String.IsNullOrEmpty(Me.ied_ENengetsu.DominicalDate)) OrElse _
                        Me.icmb_Kyufuritsu.Text <> "90" Then
                    Me.lbl_StartMonth.BackColor = Color.Lime
                    Me.lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                    ' The end label follows whether the end date input is enabled, matching the
                    ' editing branch above.
                    If Me.ied_ENengetsu.Enabled Then
                        Me.lbl_EndMonth.BackColor = Color.Lime
                        Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                    Else
                        Me.lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
                        Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                    End If
                    Me.lbl_Kyufu.BackColor = Color.Lime
                    Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    Me.lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                    Me.lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                    Me.lbl_Kyufu.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75)
                End If
            Else
                ' A disabled main tab always leaves the three labels plain.
                Me.lbl_StartMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_StartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                Me.lbl_EndMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_EndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                Me.lbl_Kyufu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Kyufu.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        End Sub

        '要介護状態区分情報
        ''' <summary>
        ''' 要介護・デフォルトモード
        ''' </summary>
        Private Sub SetUserCareStateDefaultMode()

            ' ClearUserCareStateData already updates the labels through
            ' setUserCareStateIetmChangedMode, so at that point the cleared fields leave them in
            ' plain style.
            Me.ClearUserCareStateData()
            Me.SetUserCareStateAllControlBackColor(Color.White)
            Me.userCareStateEditting = False
            Me.spr_KaigoList.TabStop = True
            Me.btn_Down2_Tip.SetToolTip(Me.btn_Down2, "表示している要介護情報を保存します")
            Me.btn_Up2_Tip.SetToolTip(Me.btn_Up2, "選択した要介護情報を呼び出します")

            ' The unentered-care label is changed only when strIsRef is False; in that case it
            ' shows only while the care grid is empty.
            If (Not strIsRef) Then
                If Me.spr_KaigoList.RowCount > 0 Then
                    Me.lbl_MinyuryokuKaigo.Visible = False
                Else
                    Me.lbl_MinyuryokuKaigo.Visible = True
                End If
            End If

            Me.SetComboBoxBackColor(Color.White, Me.icmb_KaigoCondition)

        End Sub

        ''' <summary>
        ''' 要介護・クリア
        ''' </summary>
        Private Sub ClearUserCareStateData()
            Me.idt_HajimeNengetsu.DominicalDate = String.Empty
            Me.idt_OwariNengatsu.DominicalDate = String.Empty
            Me.idt_HajimeNengetsu.Gengou.SelectedIndex = 1
            Me.idt_OwariNengatsu.Gengou.SelectedIndex = 1
            ' -1 and the blank entry at index 0 both count as "no state chosen" because the label
            ' check uses SelectedIndex > 0.
            Me.icmb_KaigoCondition.SelectedIndex = -1
            Me.setUserCareStateIetmChangedMode()
        End Sub

        ''' <summary>
        ''' 要介護・ラベルモード
        ''' </summary>
        Private Sub setUserCareStateIetmChangedMode()
            ' When strIsRef is True, nothing is changed and the labels keep their previous style.
            If (Not strIsRef) Then
                ' AndAlso binds tighter than OrElse, so this reads as: start date non-empty, or
                ' end date non-empty, or a non-blank care state chosen. Any one of them highlights
                ' the care-state and start-month labels.
                If (Not IsNothing(Me.idt_HajimeNengetsu.DominicalDate) AndAlso Not String.IsNullOrEmpty(Me.idt_HajimeNengetsu.DominicalDate) OrElse _
                    Not IsNothing(Me.idt_OwariNengatsu.DominicalDate) AndAlso Not String.IsNullOrEmpty(Me.idt_OwariNengatsu.DominicalDate) OrElse _
                    Me.icmb_KaigoCondition.SelectedIndex > 0) Then
                    Me.lbl_KaigoCondition.BackColor = Color.Lime
                    Me.lbl_KaigoCondition.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                    Me.lbl_StartYYmm.BackColor = Color.Lime
                    Me.lbl_StartYYmm.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    Me.lbl_KaigoCondition.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_KaigoCondition.Font = New Font("ＭＳ ゴシック", 9.75)
                    Me.lbl_StartYYmm.BackColor = Color.FromArgb(192, 255, 255)
                    Me.lbl_StartYYmm.Font = New Font("ＭＳ ゴシック", 9.75)
                    ' Label1 is set to plain style only in this branch; the highlight branch above
                    ' leaves it untouched.
                    Me.Label1.BackColor = Color.FromArgb(192, 255, 255)
                    Me.Label1.Font = New Font("ＭＳ ゴシック", 9.75)
                End If
            End If
        End Sub

        '公費情報
        ''' <summary>
        ''' ユーザー公費のデフォルトモード
        ''' </summary>
        Private Sub SetUserPublicExpenseDefaultMode()
            ' The clear step styles the labels by field content, and the block further down then
            ' overwrites the same five labels according to IsLifeInsurance. That later result is
            ' the one that remains.
            Me.ClearUserPublicExpenseData()


            Me.idt_SToshitsuki.Enabled = True
            Me.idt_EToshitsuki.Enabled = True
            Me.icmb_Select.Enabled = True
            Me.inm_HonninFutangaku.Enabled = True

            Me.userPublicExpenseEditting = False
            Me.userPublicExpenseUpdateing = False
            Me.spr_KouhiList.TabStop = True
            Me.btn_Down3_Tip.SetToolTip(Me.btn_Down3, "表示している公費情報を保存します")
            Me.btn_Up3_Tip.SetToolTip(Me.btn_Up3, "選択した公費情報を呼び出します")
            Dim existseisyugenruiflg As Boolean
            existseisyugenruiflg = False
            ' Column 0 of the public expense grid is compared as text with "12"; the first match
            ' ends the scan. Each row must hold a non-null value in that cell, or ToString fails.
            For i As Integer = 0 To Me.spr_KouhiList.RowCount - 1
                If Me.spr_KouhiList.Rows(i).Cells(0).Value.ToString.Equals("12") Then
                    existseisyugenruiflg = True
                    Exit For
                End If
            Next

            ' A user with IsLifeInsurance who has no row with "12" gets all five public expense
            ' labels highlighted. Any other case leaves them plain. currentUser must be set here.
            If Me.currentUser.IsLifeInsurance AndAlso Not existseisyugenruiflg Then
                Me.lbl_KouhiKind.BackColor = Color.Lime
                Me.lbl_KouhiKind.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_SNengetsu.BackColor = Color.Lime
                Me.lbl_SNengetsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_SyuryoNengetsu.BackColor = Color.Lime
                Me.lbl_SyuryoNengetsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_Futansya.BackColor = Color.Lime
                Me.lbl_Futansya.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_Jukyusya.BackColor = Color.Lime
                Me.lbl_Jukyusya.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

            Else

                Me.lbl_KouhiKind.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KouhiKind.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_SNengetsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SNengetsu.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_SyuryoNengetsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SyuryoNengetsu.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_Futansya.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Futansya.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_Jukyusya.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Jukyusya.Font = New Font("ＭＳ ゴシック", 9.75)

            End If

            ' This is a separate flag from userPublicExpenseUpdateing, and both are cleared by the
            ' default mode.
            Me.publicExpenseIpdateing = False

            ' The unentered public expense label is changed only when strIsRef is False; in that
            ' case it shows only while the public expense grid is empty.
            If (Not strIsRef) Then
                If Me.spr_KouhiList.RowCount > 0 Then
                    Me.lbl_MinyuryokuKouhi.Visible = False
                Else
                    Me.lbl_MinyuryokuKouhi.Visible = True
                End If
            End If


            Me.SetComboBoxBackColor(Color.White, Me.icmb_Select)

        End Sub

        ''' <summary>
        ''' 公費・クリア
        ''' </summary>
        Private Sub ClearUserPublicExpenseData()

            Me.SetUserPublicExpenseAllControlBackColor(Color.White)
            ' Every input of the section is emptied before the labels are recomputed at the end of
            ' this method.
            Me.icmb_Select.SelectedIndex = -1
            Me.idt_SToshitsuki.DominicalDate = String.Empty
            Me.idt_EToshitsuki.DominicalDate = String.Empty
            Me.idt_SToshitsuki.Gengou.SelectedIndex = 1
            Me.idt_EToshitsuki.Gengou.SelectedIndex = 1
            Me.ied_FutansyaNo.Text = String.Empty
            Me.ied_JukyusyaNo.Text = String.Empty
            Me.lbl_Kyufuritsu2.Text = String.Empty
            Me.inm_HonninFutangaku.Text = String.Empty

            Me.setUserPublicExpenseIetmChangedMode()
        End Sub

        ''' <summary>
        ''' 公費・ラベルモード
        ''' </summary>
        Private Sub setUserPublicExpenseIetmChangedMode()
            ' The labels are highlighted when a non-blank public expense type is chosen or any of
            ' the two dates, the Futansya number or the Jukyusya number is non-empty.
            ' inm_HonninFutangaku and lbl_Kyufuritsu2 are not part of this check.
            If (Me.icmb_Select.SelectedIndex > 0 OrElse _
                (Not IsNothing(Me.idt_SToshitsuki.DominicalDate) AndAlso Not String.IsNullOrEmpty(Me.idt_SToshitsuki.DominicalDate) OrElse _
                    Not IsNothing(Me.idt_EToshitsuki.DominicalDate) AndAlso Not String.IsNullOrEmpty(Me.idt_EToshitsuki.DominicalDate) OrElse _
                    Not IsNothing(Me.ied_FutansyaNo.Text) AndAlso Not String.IsNullOrEmpty(Me.ied_FutansyaNo.Text) OrElse _
                    Not IsNothing(Me.ied_JukyusyaNo.Text) AndAlso Not String.IsNullOrEmpty(Me.ied_JukyusyaNo.Text))) Then


                Me.lbl_KouhiKind.BackColor = Color.Lime
                Me.lbl_KouhiKind.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_SNengetsu.BackColor = Color.Lime
                Me.lbl_SNengetsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_SyuryoNengetsu.BackColor = Color.Lime
                Me.lbl_SyuryoNengetsu.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_Futansya.BackColor = Color.Lime
                Me.lbl_Futansya.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

                Me.lbl_Jukyusya.BackColor = Color.Lime
                Me.lbl_Jukyusya.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)


            Else


                Me.lbl_KouhiKind.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KouhiKind.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_SNengetsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SNengetsu.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_SyuryoNengetsu.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_SyuryoNengetsu.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_Futansya.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Futansya.Font = New Font("ＭＳ ゴシック", 9.75)

                Me.lbl_Jukyusya.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_Jukyusya.Font = New Font("ＭＳ ゴシック", 9.75)


            End If
        End Sub

        'サービス情報
        ''' <summary>
        ''' ユーザー業務種類のデフォルトモード
        ''' </summary>
        Private Sub SetUserServiceDefaultMode()
            ' Only the editing flag, the unentered label and the two combo backgrounds are reset
            ' here; the service inputs themselves are not cleared.
            Me.userServiceEditting = False
            If (Not strIsRef) Then
                If Me.spr_KouhiList.RowCount > 0 Then
                    Me.lbl_MinyuryokuKouhi.Visible = False
                Else
                    Me.lbl_MinyuryokuKouhi.Visible = True
                End If
            End If
            Me.SetComboBoxBackColor(Color.White, Me.icmb_KubunNo)
            Me.SetComboBoxBackColor(Color.White, Me.icmb_Jigyosyo)

        End Sub

        ''' <summary>
        ''' ユーザー業務種類のコントロールの背景色一括設定
        ''' </summary>
        Private Sub SetUserServiceAllControlBackColor(ByVal color As Color)

            Me.icmb_KubunNo.BackColor = color
            Me.icmb_Jigyosyo.BackColor = color
            ' The date control takes its color through ComboColor rather than BackColor, unlike
            ' the two combos.
            Me.idt_Nengappi.ComboColor = color
        End Sub

        '社福軽減
        ''' <summary>
        ''' ユーザー社福軽減のデフォルト
        ''' </summary>
        Private Sub SetSyahukuDefaultMode()
            ' Clearing comes first, then the date inputs are re-enabled and backgrounds and flags
            ' are reset. This mirrors the insurance default mode.
            Me.ClearSyahukuData()

            Me.ied_SNengetsu_Syahuku.Enabled = True
            Me.ied_ENengetsu_Syahuku.Enabled = True
            Me.SetUserSyahukuAllControlBackColor(Color.White)
            Me.syahukuEditting = False
            Me.spr_SyahukuList.TabStop = True
            Me.btn_Down5_Tip.SetToolTip(Me.btn_Down5, "表示している社福軽減情報を保存します")
            Me.btn_Up5_Tip.SetToolTip(Me.btn_Up5, "選択した社福軽減情報を呼び出します")

            ' These four Syahuku labels are always set to plain style here, whatever the fields
            ' contain; no method in this class highlights them.
            Me.Label4.BackColor = Color.FromArgb(192, 255, 255)
            Me.Label4.Font = New Font("ＭＳ ゴシック", 9.75)

            Me.Label5.BackColor = Color.FromArgb(192, 255, 255)
            Me.Label5.Font = New Font("ＭＳ ゴシック", 9.75)

            Me.lbl_Hokensya_Syahuku.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Hokensya_Syahuku.Font = New Font("ＭＳ ゴシック", 9.75)
            Me.lbl_Kigenritsu.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Kigenritsu.Font = New Font("ＭＳ ゴシック", 9.75)

            ' The unentered-Syahuku label is changed only when strIsRef is False; in that case it
            ' shows only while the Syahuku grid is empty.
            If (Not strIsRef) Then
                If Me.spr_SyahukuList.RowCount > 0 Then
                    Me.lbl_MinyuryokuSyafuku.Visible = False
                Else
                    Me.lbl_MinyuryokuSyafuku.Visible = True
                End If
            End If
            Me.SetComboBoxBackColor(Color.White, Me.icmb_HokensyaNo_Syahuku)

        End Sub
    End Class
End Namespace
