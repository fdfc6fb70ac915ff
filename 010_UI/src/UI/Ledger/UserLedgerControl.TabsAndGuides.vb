' Reads the user ledger form's fields into business objects, runs the return and close
' confirmations, and keeps the tab guide labels in step with the form's mode. AssembleUserService,
' GetSelectedUser and GetSelectedUsers build UserService and User objects from the controls, the
' cached row tables and currentUsers. The tab_Main handlers do their work only while the shared
' eventCtl flag is True. They pick one of four guide-label routines from strIsRef, isNew and
' editting, fill in blank date fields, and reload the list scrollbars. DoReturn, DoHandle and
' tab_Users_Selecting ask before unsaved work is dropped, and the editting and isNew flags they
' read or reset decide which guide routine runs next.
Imports System.Collections.Generic
Imports System.Collections
Imports System.Windows.Forms
Imports System.Data

Imports Business.Ledger
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.TO
Imports Business.ControlMaster.TO
Imports Business.Ledger.MOffice.TO

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    '******************************************************************************
    ' 機能：利用者台帳のコントロールクラス
    ' 　
    ' 備考：利用者台帳
    ' 
    '******************************************************************************
#Region "フィールド定義"

#Region "参照、追加、変更、削除可能なコントロール"

#End Region

#End Region

#Region "コマンドメソッド"

    ''' <summary>
    ''' 画面の値からUserServiceを組み立てます。
    ''' </summary>
    ''' <remarks></remarks>
    Private Function AssembleUserService() As UserService
        ' A new UserService is built on each call, so its target forms, creation type, office,
        ' dates and old-measure flag all come from the controls as they are now, not from any
        ' earlier save.
        Dim service As UserService = New UserService

        '画面の値をUserServiceの対象帳票にセットする
        service.SetTargetForm(UserService.TargetForm.KyufuKanrihyo, chk_KyufuKanrihyo.Checked)
        ' Each checkbox maps to one target form, and unchecked boxes are passed as False rather
        ' than skipped. Every form flag is therefore set explicitly, whatever its previous value.
        service.SetTargetForm(UserService.TargetForm.Yoshiki2, chk_Yoshiki2.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki3, chk_Yoshiki3.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki4, chk_Yoshiki4.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki5, chk_Yoshiki5.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki6, chk_Yoshiki6.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki8, chk_Yoshiki8.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki9, chk_Yoshiki9.Checked)
        service.SetTargetForm(UserService.TargetForm.Yoshiki10, chk_Yoshiki10.Checked)

        '作成区分，事業所，作成日，契約日を更新分に追加
        'アンマッチの状態で更新を押された時に作成区分が0だと初期状態になりエラーにならないため
        '必須になっている作成区分はcmd_Updateのキャッチでしかエラーがでないためここでは消す

        '作成区分
        If (Me.icmb_KubunNo.SelectedIndex >= 1) Then
            ' Only a selection from index 1 upward counts as a creation type. Index 0, or no
            ' selection at all (-1), goes to the blank branch. SubItems is read as a Dictionary(Of
            ' Integer, Object) keyed by combo index, and each entry is expected to be a CodeName.
            Dim selectedCodeName As CodeName
            selectedCodeName = CType(CType(Me.icmb_KubunNo.SubItems, Dictionary(Of Integer, Object))(Me.icmb_KubunNo.SelectedIndex), CodeName)
            service.SetCreationType(selectedCodeName.GetCode())
        Else
            ' A blank creation type is passed on purpose so that an unmatched screen does not look
            ' like a valid initial state. The required-field error is then raised later, in the
            ' update path.
            service.SetCreationType(String.Empty)
        End If

        '事業所
        If (Me.icmb_Jigyosyo.SelectedIndex >= 0) Then
            ' Unlike the creation type, index 0 is a real office here, so any index of 0 or more
            ' is read from SubItems as an Office.
            Dim selectedName As Office
            selectedName = CType(CType(Me.icmb_Jigyosyo.SubItems, Dictionary(Of Integer, Object))(Me.icmb_Jigyosyo.SelectedIndex), Office)
            service.SetSupportOfficeNo(selectedName.GetOfficeNo())
        Else
            service.SetSupportOfficeNo(String.Empty)
        End If

        '作成日
        If (Not Me.idt_Nengappi.DominicalDate.Equals("")) Then
            service.SetCreationDate(Util.DateUtil.ToDominicalDate(Me.idt_Nengappi.JapaneseDate))
        Else
            service.SetCreationDate(String.Empty)
        End If

        '契約日
        If (Not Me.idt_KeiyakuBi.DominicalDate.Equals("")) Then
            service.SetContractDate(Util.DateUtil.ToDominicalDate(Me.idt_KeiyakuBi.JapaneseDate))
        Else
            service.SetContractDate(String.Empty)
        End If

        ' The old-measure flag comes straight from the rdo_Tokurei radio button state.
        service.SetOldMeasure(Me.rdo_Tokurei.Checked)
        Return service
    End Function

    ''' <summary>
    ''' 緊急登録中の時に削除または照会(編集）されたものが選択されている時に表示する利用者
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetSelectedUser() As User
        ' The starting index is perSelectedIndex. It is kept as the fallback if no row in
        ' listAllViewData matches the insured and insurance numbers below.
        Dim selectedIndex As Integer = Me.perSelectedIndex
        Dim selectedHihokensyaNo As String = Me.ied_HihokensyaNo.Text
        Dim wkInsuranceNo As String = ""

        ' With no insurer selected, wkInsuranceNo stays "" and the loop can only match rows whose
        ' column 3 is empty.
        If (Me.icmb_HokensyaNo.SelectedIndex >= 0) Then
            '頭2け、削除
            If CStr(CType(Me.icmb_HokensyaNo.SubItems, Dictionary(Of Integer, Object))(Me.icmb_HokensyaNo.SelectedIndex)).Length = 8 Then
                ' An 8-character insurer code loses its first two characters so it can match the
                ' shorter form kept in column 3. For example, "12345678" becomes "345678". Other
                ' lengths are used as they are.
                wkInsuranceNo = CStr(CType(Me.icmb_HokensyaNo.SubItems, Dictionary(Of Integer, Object))(Me.icmb_HokensyaNo.SelectedIndex)).Substring(2)
            Else
                wkInsuranceNo = CStr(CType(Me.icmb_HokensyaNo.SubItems, Dictionary(Of Integer, Object))(Me.icmb_HokensyaNo.SelectedIndex))
            End If
        End If

        ' Linear search over listAllViewData. Column 0 holds the insured number and column 3 the
        ' insurance number, and both must match as strings. The first match wins.
        For i As Integer = 0 To Me.listAllViewData.Rows.Count - 1
            If Me.listAllViewData.Rows(i).Item(0).ToString().Equals(selectedHihokensyaNo) AndAlso _
                Me.listAllViewData.Rows(i).Item(3).ToString().Equals(wkInsuranceNo) Then
                selectedIndex = i
                Exit For
            End If
        Next

        '利用者台帳の被保険者番号とおなじタイミングで連番に"00"を追加する
        Dim insuredNo As String = CStr(Me.listAllViewData.Rows(selectedIndex).Item(0))
        ' The insurance number is rebuilt with a "00" prefix. For example, a column 3 value of
        ' "123456" gives "00123456".
        Dim insuranceNo As String = "00" + CStr(Me.listAllViewData.Rows(selectedIndex).Item(3))
        ' The sequence number is taken from currentUsers at the same index as the table row. This
        ' requires currentUsers to be in the same order as listAllViewData. A fallback index of -1
        ' would throw here and on the row access above.
        Dim seqNo As Integer = CType(Me.currentUsers.Item(selectedIndex), User).GetSeqNo()

        Dim selectedUser As New User()
        selectedUser.SetInsuredNo(insuredNo)
        selectedUser.SetInsuranceNo(insuranceNo)
        selectedUser.SetSeqNo(seqNo)

        Return selectedUser
    End Function

    ''' <summary>
    ''' 緊急登録中の時に削除または照会(編集）されたものが選択されている時に表示する利用者
    ''' </summary>
    ''' <remarks></remarks>
    Private Function GetSelectedUsers() As User
        Dim selectedIndex As Integer = Me.perSelectedIndex
        ' Unlike GetSelectedUser, no search is done. perSelectedIndex is used directly as a row of
        ' listViewData and as an index into currentUsers, so both must line up and the index must
        ' be in range.
        Dim insuredNo As String = CStr(Me.listViewData.Rows(selectedIndex).Item(0))
        Dim insuranceNo As String = "00" + CStr(Me.listViewData.Rows(selectedIndex).Item(3))
        Dim seqNo As Integer = CType(Me.currentUsers.Item(selectedIndex), User).GetSeqNo()

        Dim selectedUser As New User()
        selectedUser.SetInsuredNo(insuredNo)
        selectedUser.SetInsuranceNo(insuranceNo)
        selectedUser.SetSeqNo(seqNo)

        Return selectedUser
    End Function

    ''' <summary>
    ''' 一覧に戻るfor参照画面
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        '参照時
        If strIsRef = True Then
            ' In reference mode, no unsaved-data check is made and the menu is not notified. The
            ' form is closed and disposed, and then the parent form is restored.
            ReferenceModeClose()
            Me.Dispose()                    'Formを破棄する
            '親の画面が閉じられているかを判定する
            If Not IsNothing(perForm) Then
                ' The parent is un-minimized and raised only when perForm still refers to a form.
                perForm.WindowState = FormWindowState.Normal
                perForm.BringToFront()
            End If
        Else
            '更新されていてまだ保存されていない場合、データ破棄の問い合わせを行う
            If (Me.editting = True Or Me.isNew = True) Then
                ' Unsaved data exists when editting or isNew is set. On Yes, the menu is notified
                ' before the form is closed and disposed. On No, nothing happens and the form
                ' stays open with its edits.
                If (MessageBoxViewer.ShowDialog("QKC004") = DialogResult.Yes) Then
                    observable.NotifyMenu()
                    ReferenceModeClose()
                    Me.Dispose()                    'Formを破棄する
                End If
            Else
                observable.NotifyMenu()
                ReferenceModeClose()
                Me.Dispose()                    'Formを破棄する
            End If
        End If

    End Sub

#End Region

#Region "イベントハンドラ"

    ' ******************************** 
    ' 機能：Handle処理 
    ' ******************************** 
    Public Sub DoHandle(ByVal e As FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' Closing is cancelled only when all three hold: editting is set, the close was not an
        ' Application.Exit call, and the user answers No. Because of the short-circuit, the dialog
        ' is never shown otherwise.
        If editting = True AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso MessageBoxViewer.ShowDialog("QKC004") = System.Windows.Forms.DialogResult.No Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' 事業所マスターが編集途中で新規登録される前に連番でタブをチェンジすると落ちるため,
    ''' 新規中はタブを開けないようにする
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tab_Main_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs)
        ' While eventCtl is False, nothing here runs, so tab changes made by code skip both the
        ' block and the guide refresh.
        If eventCtl = True Then
            ' While a new record is not yet confirmed (isNew and not isKakutei), leaving the
            ' current tab is blocked.
            If isNew = True AndAlso isKakutei = False Then
                e.Cancel = True
            Else
                e.Cancel = False
            End If

            ' The guide labels are refreshed even when the tab change was just cancelled.
            ' Reference mode takes priority, then new, then edit, then the default.
            If strIsRef = True Then
                '既存の選択されていない利用者を選択できないようにする
                SetReferenceModeGuideLeft()
            Else
                If isNew = True Then
                    SetInsertModeGuideLeft()
                ElseIf editting = True Then
                    SetUpdateModeGuideLeft()
                Else
                    SetDefaultGuideLeft()
                End If
            End If
            ' Only five list scrollbars are reloaded here. spr_HokenList is reloaded in
            ' tab_Main_SelectedIndexChanged.
            Me.spr_KaigoList_ScrollBar_Load(Me.spr_KaigoList)

            Me.spr_KouhiList_ScrollBar_Load(Me.spr_KouhiList)
            Me.spr_FutanList_ScrollBar_Load(Me.spr_FutanList)
            Me.spr_JusyochiList_ScrollBar_Load(Me.spr_JusyochiList)
            Me.spr_SyahukuList_ScrollBar_Load(Me.spr_SyahukuList)

        End If
    End Sub

    'New・・・基本情報に入力がなく、保険情報以降の必須項目がすべて入力されていたら、
    '　　　　基本情報名・基本情報の必須項目・保険情報・保険者番号の右のガイド案内は消す
    'Alter・・・更新処理の場所を押してから変更が可能となるため、未入力項目が残っているものと入力された項目が残っていた場合
    '　　　　　　未入力項目の右のガイド案内が残る
    '　　　　　　変更したい項目を変更し、未入力の項目を持たない状態で更新ができる
    Private Sub SetInsertModeGuideLeft()
        ' Tab order throughout is: 0 insurance, 1 Kaigo, 2 service forms, 3 Kouhi, 4 Futan, 5
        ' Jusyochi, 6 Syafuku. Section headings are always shown. Each lbl_Minyuryoku* label is
        ' shown when its section has no rows. Each lbl_Nyuryoku* label is shown only for the
        ' selected tab, and only while tab_Main is enabled.
        Me.lbl_Kihon.Visible = True
        Me.lbl_Hoken.Visible = True

        ' For a life-insurance user, the insurance section's lbl_MinyuryokuHoken and Label23 are
        ' hidden whatever the list holds. Otherwise, Label23 is shown and lbl_MinyuryokuHoken
        ' depends on whether spr_HokenList has rows.
        If Me.currentUser.IsLifeInsurance Then
            Me.lbl_MinyuryokuHoken.Visible = False
            Me.Label23.Visible = False
        Else
            Me.Label23.Visible = True
            If Me.spr_HokenList.RowCount > 0 Then
                Me.lbl_MinyuryokuHoken.Visible = False
            Else
                Me.lbl_MinyuryokuHoken.Visible = True
            End If
        End If
        ' Example: with tab_Main enabled and tab 0 selected, lbl_NyuryokuHoken is shown and the
        ' same test hides the other six lbl_Nyuryoku* labels. With tab_Main disabled, all seven
        ' are hidden.
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 0 Then
            Me.lbl_NyuryokuHoken.Visible = True
        Else
            Me.lbl_NyuryokuHoken.Visible = False
        End If

        Me.lbl_Kaigo.Visible = True
        If Me.spr_KaigoList.RowCount > 0 Then
            Me.lbl_MinyuryokuKaigo.Visible = False
        Else
            Me.lbl_MinyuryokuKaigo.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 1 Then
            Me.lbl_NyuryokuKaigo.Visible = True
        Else
            Me.lbl_NyuryokuKaigo.Visible = False
        End If

        ' The service section counts as empty only when none of the nine form checkboxes used by
        ' AssembleUserService is checked. One checked box is enough to hide lbl_MinyuryokuService.
        Me.lbl_Service.Visible = True
        If Not Me.chk_KyufuKanrihyo.Checked AndAlso Not Me.chk_Yoshiki2.Checked AndAlso _
                Not Me.chk_Yoshiki3.Checked AndAlso Not Me.chk_Yoshiki4.Checked AndAlso _
                Not Me.chk_Yoshiki5.Checked AndAlso Not Me.chk_Yoshiki6.Checked AndAlso _
                Not Me.chk_Yoshiki8.Checked AndAlso Not Me.chk_Yoshiki9.Checked AndAlso _
                Not Me.chk_Yoshiki10.Checked Then
            Me.lbl_MinyuryokuService.Visible = True
        Else
            Me.lbl_MinyuryokuService.Visible = False
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 2 Then
            Me.lbl_NyuryokuService.Visible = True
        Else
            Me.lbl_NyuryokuService.Visible = False
        End If

        Me.lbl_Kouhi.Visible = True
        If Me.spr_KouhiList.RowCount > 0 Then
            Me.lbl_MinyuryokuKouhi.Visible = False
        Else
            Me.lbl_MinyuryokuKouhi.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 3 Then
            Me.lbl_NyuryokuKouhi.Visible = True
        Else
            Me.lbl_NyuryokuKouhi.Visible = False
        End If

        Me.lbl_Futan.Visible = True
        ' Futan follows the insurance rule: a life-insurance user never gets lbl_MinyuryokuFutan,
        ' whatever spr_FutanList holds.
        If Me.currentUser.IsLifeInsurance Then
            Me.lbl_MinyuryokuFutan.Visible = False
        Else
            If Me.spr_FutanList.RowCount > 0 Then
                Me.lbl_MinyuryokuFutan.Visible = False
            Else
                Me.lbl_MinyuryokuFutan.Visible = True
            End If
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 4 Then
            Me.lbl_NyuryokuFutan.Visible = True
        Else
            Me.lbl_NyuryokuFutan.Visible = False
        End If

        Me.lbl_Jusyochi.Visible = True
        If Me.spr_JusyochiList.RowCount > 0 Then
            Me.lbl_MinyuryokuJusyochi.Visible = False
        Else
            Me.lbl_MinyuryokuJusyochi.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 5 Then
            Me.lbl_NyuryokuJusyochi.Visible = True
        Else
            Me.lbl_NyuryokuJusyochi.Visible = False
        End If

        Me.lbl_Syafuku.Visible = True
        If Me.spr_SyahukuList.RowCount > 0 Then
            Me.lbl_MinyuryokuSyafuku.Visible = False
        Else
            Me.lbl_MinyuryokuSyafuku.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 6 Then
            Me.lbl_NyuryokuSyafuku.Visible = True
        Else
            Me.lbl_NyuryokuSyafuku.Visible = False
        End If
    End Sub

    'UpdateModeの場合、更新ボタンを押しても更新機能が動かないので、
    '2回のボタンを押してガイダンス表示と保存を行っているため
    'ガイダンスを表示しないようにはできない。(仕様）
    Private Sub SetUpdateModeGuideLeft()
        ' The first two assignments are overwritten at once, so lbl_Kihon and lbl_Hoken end up
        ' visible. The rest follows the same row-count, checkbox and selected-tab rules as
        ' SetInsertModeGuideLeft.
        Me.lbl_Kihon.Visible = False
        Me.lbl_Hoken.Visible = False

        Me.lbl_Kihon.Visible = True
        Me.lbl_Hoken.Visible = True

        If Me.currentUser.IsLifeInsurance Then
            Me.lbl_MinyuryokuHoken.Visible = False
            Me.Label23.Visible = False
        Else
            Me.Label23.Visible = True
            If Me.spr_HokenList.RowCount > 0 Then
                Me.lbl_MinyuryokuHoken.Visible = False
            Else
                Me.lbl_MinyuryokuHoken.Visible = True
            End If
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 0 Then
            Me.lbl_NyuryokuHoken.Visible = True
        Else
            Me.lbl_NyuryokuHoken.Visible = False
        End If

        Me.lbl_Kaigo.Visible = True
        If Me.spr_KaigoList.RowCount > 0 Then
            Me.lbl_MinyuryokuKaigo.Visible = False
        Else
            Me.lbl_MinyuryokuKaigo.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 1 Then
            Me.lbl_NyuryokuKaigo.Visible = True
        Else
            Me.lbl_NyuryokuKaigo.Visible = False
        End If

        Me.lbl_Service.Visible = True
        If Not Me.chk_KyufuKanrihyo.Checked AndAlso Not Me.chk_Yoshiki2.Checked AndAlso _
                Not Me.chk_Yoshiki3.Checked AndAlso Not Me.chk_Yoshiki4.Checked AndAlso _
                Not Me.chk_Yoshiki5.Checked AndAlso Not Me.chk_Yoshiki6.Checked AndAlso _
                Not Me.chk_Yoshiki8.Checked AndAlso Not Me.chk_Yoshiki9.Checked AndAlso _
                Not Me.chk_Yoshiki10.Checked Then
            Me.lbl_MinyuryokuService.Visible = True
        Else
            Me.lbl_MinyuryokuService.Visible = False
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 2 Then
            Me.lbl_NyuryokuService.Visible = True
        Else
            Me.lbl_NyuryokuService.Visible = False
        End If

        Me.lbl_Kouhi.Visible = True
        If Me.spr_KouhiList.RowCount > 0 Then
            Me.lbl_MinyuryokuKouhi.Visible = False
        Else
            Me.lbl_MinyuryokuKouhi.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 3 Then
            Me.lbl_NyuryokuKouhi.Visible = True
        Else
            Me.lbl_NyuryokuKouhi.Visible = False
        End If

        Me.lbl_Futan.Visible = True
        ' Same life-insurance exception for Futan as in insert mode.
        If Me.currentUser.IsLifeInsurance Then
            Me.lbl_MinyuryokuFutan.Visible = False
        Else
            If Me.spr_FutanList.RowCount > 0 Then
                Me.lbl_MinyuryokuFutan.Visible = False
            Else
                Me.lbl_MinyuryokuFutan.Visible = True
            End If
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 4 Then
            Me.lbl_NyuryokuFutan.Visible = True
        Else
            Me.lbl_NyuryokuFutan.Visible = False
        End If

        Me.lbl_Jusyochi.Visible = True
        If Me.spr_JusyochiList.RowCount > 0 Then
            Me.lbl_MinyuryokuJusyochi.Visible = False
        Else
            Me.lbl_MinyuryokuJusyochi.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 5 Then
            Me.lbl_NyuryokuJusyochi.Visible = True
        Else
            Me.lbl_NyuryokuJusyochi.Visible = False
        End If

        Me.lbl_Syafuku.Visible = True
        If Me.spr_SyahukuList.RowCount > 0 Then
            Me.lbl_MinyuryokuSyafuku.Visible = False
        Else
            Me.lbl_MinyuryokuSyafuku.Visible = True
        End If
        If Me.tab_Main.Enabled AndAlso tab_Main.SelectedIndex = 6 Then
            Me.lbl_NyuryokuSyafuku.Visible = True
        Else
            Me.lbl_NyuryokuSyafuku.Visible = False
        End If
    End Sub

    Private Sub SetReferenceModeGuideLeft()
        ' With no user chosen in icmb_Name, every heading and every lbl_Minyuryoku* label is shown
        ' and every lbl_Nyuryoku* label is hidden. Label23 is not changed in this branch.
        If Me.icmb_Name.SelectedIndex < 0 Then
            Me.lbl_Kihon.Visible = True
            Me.lbl_Hoken.Visible = True
            Me.lbl_MinyuryokuHoken.Visible = True
            Me.lbl_NyuryokuHoken.Visible = False
            Me.lbl_Kaigo.Visible = True
            Me.lbl_MinyuryokuKaigo.Visible = True
            Me.lbl_NyuryokuKaigo.Visible = False
            Me.lbl_Service.Visible = True
            Me.lbl_MinyuryokuService.Visible = True
            Me.lbl_NyuryokuService.Visible = False
            Me.lbl_Kouhi.Visible = True
            Me.lbl_MinyuryokuKouhi.Visible = True
            Me.lbl_NyuryokuKouhi.Visible = False
            Me.lbl_Futan.Visible = True
            Me.lbl_MinyuryokuFutan.Visible = True
            Me.lbl_NyuryokuFutan.Visible = False
            Me.lbl_Jusyochi.Visible = True
            Me.lbl_MinyuryokuJusyochi.Visible = True
            Me.lbl_NyuryokuJusyochi.Visible = False
            Me.lbl_Syafuku.Visible = True
            Me.lbl_MinyuryokuSyafuku.Visible = True
            Me.lbl_NyuryokuSyafuku.Visible = False
        Else
            ' With a user chosen, the lbl_Minyuryoku* labels follow the same data rules as the
            ' edit modes. The lbl_Nyuryoku* labels are always hidden, whichever tab is selected.
            Me.lbl_Kihon.Visible = True
            Me.lbl_Hoken.Visible = True

            If Me.currentUser.IsLifeInsurance Then
                Me.lbl_MinyuryokuHoken.Visible = False
                Me.Label23.Visible = False
            Else
                Me.Label23.Visible = True
                If Me.spr_HokenList.RowCount > 0 Then
                    Me.lbl_MinyuryokuHoken.Visible = False
                Else
                    Me.lbl_MinyuryokuHoken.Visible = True
                End If
            End If

            Me.lbl_NyuryokuHoken.Visible = False

            If Me.spr_KaigoList.RowCount > 0 Then
                Me.lbl_MinyuryokuKaigo.Visible = False
            Else
                Me.lbl_MinyuryokuKaigo.Visible = True
            End If
            Me.lbl_Kaigo.Visible = True
            Me.lbl_NyuryokuKaigo.Visible = False

            Me.lbl_Service.Visible = True
            If Not Me.chk_KyufuKanrihyo.Checked AndAlso Not Me.chk_Yoshiki2.Checked AndAlso _
                    Not Me.chk_Yoshiki3.Checked AndAlso Not Me.chk_Yoshiki4.Checked AndAlso _
                    Not Me.chk_Yoshiki5.Checked AndAlso Not Me.chk_Yoshiki6.Checked AndAlso _
                    Not Me.chk_Yoshiki8.Checked AndAlso Not Me.chk_Yoshiki9.Checked AndAlso _
                    Not Me.chk_Yoshiki10.Checked Then
                Me.lbl_MinyuryokuService.Visible = True
            Else
                Me.lbl_MinyuryokuService.Visible = False
            End If
            Me.lbl_NyuryokuService.Visible = False

            Me.lbl_Kouhi.Visible = True
            ' RowCount = 0 here is the same condition as RowCount > 0 being False in the edit
            ' modes, so the outcome for each list matches.
            If Me.spr_KouhiList.RowCount = 0 Then
                Me.lbl_MinyuryokuKouhi.Visible = True
            Else
                Me.lbl_MinyuryokuKouhi.Visible = False
            End If
            Me.lbl_NyuryokuKouhi.Visible = False

            Me.lbl_Futan.Visible = True
            ' The life-insurance exception is kept in reference mode too.
            If Me.currentUser.IsLifeInsurance Then
                Me.lbl_MinyuryokuFutan.Visible = False
            Else
                If Me.spr_FutanList.RowCount = 0 Then
                    Me.lbl_MinyuryokuFutan.Visible = True
                Else
                    Me.lbl_MinyuryokuFutan.Visible = False
                End If
            End If
            Me.lbl_NyuryokuFutan.Visible = False

            Me.lbl_Jusyochi.Visible = True
            If Me.spr_JusyochiList.RowCount = 0 Then
                Me.lbl_MinyuryokuJusyochi.Visible = True

            Else
                Me.lbl_MinyuryokuJusyochi.Visible = False
            End If
            Me.lbl_NyuryokuJusyochi.Visible = False

            Me.lbl_Syafuku.Visible = True
            If Me.spr_SyahukuList.RowCount = 0 Then
                Me.lbl_MinyuryokuSyafuku.Visible = True
            Else
                Me.lbl_MinyuryokuSyafuku.Visible = False
            End If
            Me.lbl_NyuryokuSyafuku.Visible = False
        End If
    End Sub

    Private Sub SetDefaultGuideLeft()
        ' Only the lbl_Nyuryoku* labels are changed. Headings, lbl_Minyuryoku* labels and Label23
        ' keep their last state. In reference mode, nothing changes at all.
        If Not Me.strIsRef Then
            Dim tabSelectedIndex As Integer = Me.tab_Main.SelectedIndex
            ' A disabled tab_Main hides all seven lbl_Nyuryoku* labels, whichever tab is selected.
            If Not Me.tab_Main.Enabled Then
                Me.lbl_NyuryokuHoken.Visible = False
                Me.lbl_NyuryokuKaigo.Visible = False
                Me.lbl_NyuryokuService.Visible = False
                Me.lbl_NyuryokuKouhi.Visible = False
                Me.lbl_NyuryokuFutan.Visible = False
                Me.lbl_NyuryokuJusyochi.Visible = False
                Me.lbl_NyuryokuSyafuku.Visible = False
            Else
                ' Exactly one lbl_Nyuryoku* label is shown, the one for the selected tab index 0
                ' to 6, using the same mapping as the other guide routines.
                Select Case tabSelectedIndex
                    Case 0
                        Me.lbl_NyuryokuHoken.Visible = True
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = False

                    Case 1
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = True
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = False

                    Case 2
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = True
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = False

                    Case 3
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = True
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = False

                    Case 4
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = True
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = False

                    Case 5
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = True
                        Me.lbl_NyuryokuSyafuku.Visible = False

                    Case 6
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = True

                    ' Any other index, such as -1 when no tab is selected, hides all seven labels.
                    Case Else
                        Me.lbl_NyuryokuHoken.Visible = False
                        Me.lbl_NyuryokuKaigo.Visible = False
                        Me.lbl_NyuryokuService.Visible = False
                        Me.lbl_NyuryokuKouhi.Visible = False
                        Me.lbl_NyuryokuFutan.Visible = False
                        Me.lbl_NyuryokuJusyochi.Visible = False
                        Me.lbl_NyuryokuSyafuku.Visible = False

                End Select
            End If
        End If
    End Sub

    Private Sub tab_Main_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Only reacts when eventCtl is True. Each tab from 1 to 6 has a start and an end date
        ' control, and a blank one gets a default era selected. Tab 0 has none.
        If Me.eventCtl = True Then

            '選択されたタブの日付が未入力の場合初期化する
            Select Case tab_Main.SelectedIndex
                Case 1
                    Me.DefaultDateTimeControl(Me.idt_HajimeNengetsu)
                    Me.DefaultDateTimeControl(Me.idt_OwariNengatsu)
                Case 2
                    Me.DefaultDateTimeControl(Me.idt_Nengappi)
                    Me.DefaultDateTimeControl(Me.idt_KeiyakuBi)
                Case 3
                    Me.DefaultDateTimeControl(Me.idt_SToshitsuki)
                    Me.DefaultDateTimeControl(Me.idt_EToshitsuki)
                Case 4
                    Me.DefaultDateTimeControl(Me.ied_SNengetsu_Futan)
                    Me.DefaultDateTimeControl(Me.ied_ENengetsu_Futan)
                Case 5
                    Me.DefaultDateTimeControl(Me.ied_Snengetsu_Jusyochi)
                    Me.DefaultDateTimeControl(Me.ied_Enengetsu_Jusyochi)
                Case 6
                    Me.DefaultDateTimeControl(Me.ied_SNengetsu_Syahuku)
                    Me.DefaultDateTimeControl(Me.ied_ENengetsu_Syahuku)
            End Select

            ' All six list scrollbars are reloaded, not only the one on the new tab.
            spr_HokenList_ScrollBar_Load(Me.spr_HokenList)
            spr_KaigoList_ScrollBar_Load(Me.spr_KaigoList)
            spr_KouhiList_ScrollBar_Load(Me.spr_KouhiList)
            spr_FutanList_ScrollBar_Load(Me.spr_FutanList)
            spr_JusyochiList_ScrollBar_Load(Me.spr_JusyochiList)
            spr_SyahukuList_ScrollBar_Load(Me.spr_SyahukuList)

            '一覧上のスクロールバーを更新するため、一旦Activecontrolを変更する
            Me.ActiveControl = Me.icmb_Name
            ' Focus is moved to icmb_Name and then back to tab_Main so that the list scrollbars
            ' are redrawn. The order matters: focus must end on tab_Main.
            Me.ActiveControl.Focus()
            Me.ActiveControl = Me.tab_Main
            Me.ActiveControl.Focus()
        End If
    End Sub


    ''' <summary>
    ''' TAB移動時、DateTimeControl未入力の場合空値ではなく初期化する
    ''' </summary>
    ''' <param name="idtControl"></param>
    ''' <remarks></remarks>
    Private Sub DefaultDateTimeControl(ByVal idtControl As CustomControl.CustomDateTime)

        ' Only a control with a null or empty DominicalDate is touched. A date already entered, or
        ' an era already chosen, is left as it is.
        If String.IsNullOrEmpty(idtControl.DominicalDate) = True Then
            ' A Gengou index of -1 means no era is selected. Index 1 is set as the default.
            If idtControl.Gengou.SelectedIndex = -1 Then
                '元号コンボが未選択の場合は初期値を選択する
                idtControl.Gengou.SelectedIndex = 1
            End If
        End If
    End Sub

    Private Sub tab_Users_Selecting(ByVal sender As Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles tab_Users.Selecting
        ' When nothing is being edited, the user tab switch goes ahead with no prompt.
        If editting = True Then
            If MessageBoxViewer.ShowDialog("QKC002") = DialogResult.Yes Then
                ' On Yes, edits are dropped: both selection indices go back to -1, editting and
                ' isNew are cleared, and SetDefaultMode(False) runs before the tab changes.
                Me.perSelectedIndex = -1
                Me.cmbName_OldSelectedIndex = -1
                Me.editting = False
                Me.isNew = False
                SetDefaultMode(False)
            Else
                ' On No, the tab switch is cancelled and the edits stay.
                e.Cancel = True
            End If
        End If
    End Sub

    Private Sub tab_Users_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tab_Users.SelectedIndexChanged
        ' Only reacts when eventCtl is True. The user list is rebuilt from a new ArrayList, so the
        ' list does not hold the same collection object as currentUsers or GetUsersEdit.
        If Me.eventCtl = True Then
            ' Tab 0 shows currentUsers. Any other tab shows the Values of GetUsersEdit().
            If Me.tab_Users.SelectedIndex = 0 Then
                '登録タブ

                SetSelectedUserList(New ArrayList(Me.currentUsers))
            Else
                'リストタブ
                SetSelectedUserList(New ArrayList(GetUsersEdit().Values))
            End If

            '一覧上のスクロールバーを更新するため、一旦Activecontrolを変更する
            Me.ActiveControl = Me.icmb_Name
            ' The same focus bounce as in tab_Main_SelectedIndexChanged, ending on tab_Users, so
            ' the list scrollbar is redrawn.
            Me.ActiveControl.Focus()
            Me.ActiveControl = Me.tab_Users
            Me.ActiveControl.Focus()

            ' Resetting cmbName_OldSelectedIndex to -1 means no earlier name selection is carried
            ' over to the new list.
            Me.cmbName_OldSelectedIndex = -1
        End If
    End Sub


#End Region

End Class
End Namespace
