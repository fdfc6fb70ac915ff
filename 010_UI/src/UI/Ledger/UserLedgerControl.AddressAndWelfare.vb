' Handles the Jusyochi and Syahuku entry panels of UserLedgerControl. Each panel has a grid
' listing the current user's records, a set of input controls, and Down, Up and Delete buttons.
' Up, or a double-click on a row, copies the selected row's record object into the inputs and
' enters editing mode. Down validates the inputs, builds a new record object, and adds it to
' currentUser or replaces the edited record. It then redraws the grid from currentUser and
' reselects the row. The userJusyochiEditting, syahukuEditting and strIsRef flags decide which
' confirmations are asked and which controls stay enabled, and the remaining methods keep each
' grid's vertical scroll bar shown along its right edge.
Option Strict On
Option Explicit On


Imports Business.Ledger
Imports UI.UIDataValidator
Imports Util

Namespace UI.Ledger
''' <summary>利用者台帳</summary>
Partial Public Class UserLedgerControl
    Inherits Form
    Implements IMenuClosingHandler

#Region " 時折画面　追加処理 "

    ''' <summary>時折情報をセットする</summary>
    ''' <remarks></remarks>
    ''' <history>
    '''     2010.04.27 : 家族画面とのTAB移動を廃止
    ''' </history>
    Private Sub SetUserJusyochiInfoData()

        Dim index As Integer = Me.spr_JusyochiList.CurrentRow.Index

        ' Column 4 of each Jusyochi row holds the UserJusyochi object itself. Columns 0 to 2 hold
        ' the start, end and hokensya code as text, which CheckJusyochiData compares.
        Dim userJusyochi As MUser.TO.UserJusyochi = DirectCast(Me.spr_JusyochiList.Rows(index).Cells(4).Value, MUser.TO.UserJusyochi)


        ' The months are read from the object rather than from the grid text, then converted to
        ' the Japanese month form used by the date controls.
        Me.ied_Snengetsu_Jusyochi.JapaneseDate = DateUtil.ToJapaneseMonth(userJusyochi.GetNinteiStart2Date())
        Me.ied_Enengetsu_Jusyochi.JapaneseDate = DateUtil.ToJapaneseMonth(userJusyochi.GetNinteiEnd2Date())

        Dim claimInsuranceNo As String = userJusyochi.GetSSHokensyaCD()

        '請求保険者
        For i As Integer = 1 To Me.icmb_HokensyaNo_Touroku.Items.Count - 1
            ' The search starts at item 1, so item 0 is never chosen. The first item whose
            ' SubItems value equals the stored code is selected, and if none matches, the combo
            ' keeps its current selection.
            If CStr(Me.icmb_HokensyaNo_Touroku.SubItems(i)).Equals(claimInsuranceNo) Then
                Me.icmb_HokensyaNo_Touroku.SelectedIndex = i
                Exit For
            End If
        Next

        ' When an existing record is edited, only the end month can change and the start month is
        ' locked.
        Me.ied_Snengetsu_Jusyochi.Enabled = False
        Me.ied_Enengetsu_Jusyochi.Enabled = True
    End Sub

    ''' <summary>時折情報の入力チェック</summary>
    ''' <history>    
    '''     2015.05.29 : 20401 保険車の異動日前100年足すPg DWHノ[WKN167]追加対応       
    '''     2015.09.22 : 20557 〇入所1/2月目のDWH対応
    ''' </history>
    ''' <remarks></remarks>
    Private Function CheckJusyochiData() As Boolean
        ' Returns True only when the entered period overlaps a listed record that has a different
        ' hokensya code, so the caller can ask whether to continue. Overlaps with the same code
        ' are passed to CheckOverlappingHokenNo instead. Any InvalidDataException raised by the
        ' helper checks propagates to btn_Down6_Click.
        Dim ret As Boolean = False

        ''背景色を白に
        SetUserJusyochiAllControlBackColor(Drawing.Color.White)

        '必須項目チェック
        CheckRequire(Me.ied_Snengetsu_Jusyochi)
        CheckRequire(Me.ied_Enengetsu_Jusyochi)


        '必須項目チェック 
        CheckFirstSpeceRequire(Me.icmb_HokensyaNo_Touroku)

        '開始日チェック
        CheckStartRange(Me.ied_Snengetsu_Jusyochi, "20150401")

        CheckRange(Me.ied_Snengetsu_Jusyochi, Me.ied_Enengetsu_Jusyochi, New String() {"終了年月", "開始年月"})

        '画面上で入力された開始年月終了年月を変換する
        Dim startDate As String = DateUtil.ToDominicalDate(Me.ied_Snengetsu_Jusyochi.JapaneseDate, True)
        ' The start is converted with True and the end with False, matching how each existing row
        ' is converted in the loop, so both sides of every comparison use the same form.
        Dim endDate As String = DateUtil.ToDominicalDate(Me.ied_Enengetsu_Jusyochi.JapaneseDate, False)

        ' With an empty list there is nothing to overlap, so False is returned and no confirmation
        ' is asked.
        If Me.spr_JusyochiList.RowCount <= 0 Then
            Return ret
        End If

        '同じ加入情報が複数登録されてしまう問題の修正
        Dim currentIndex As Integer = Me.spr_JusyochiList.CurrentRow.Index

        For i As Integer = 0 To Me.spr_JusyochiList.RowCount - 1

            ''時折情報を変更登録した場合すでに登録されている自身のレコードとも被ってしまう
            If Not Me.userJusyochiEditting OrElse i <> currentIndex Then

                '既存加入日チェック
                Dim exitingStartDate As String = DateUtil.ToDominicalDate(CStr(Me.spr_JusyochiList.Rows(i).Cells(0).Value), True)
                ' While a record is being edited, its own row is skipped, so the unchanged record
                ' is never reported as overlapping itself.
                Dim existingEndDate As String = DateUtil.ToDominicalDate(CStr(Me.spr_JusyochiList.Rows(i).Cells(1).Value), False)

                ' Column 2 holds the hokensya code, which is compared with the SubItems value of
                ' the selected combo item.
                Dim shokenStartNo As String = CStr(Me.spr_JusyochiList.Rows(i).Cells(2).Value)

                '20557 〇入所1/2月目のDWH対応
                If CStr(Me.icmb_HokensyaNo_Touroku.SubItems(Me.icmb_HokensyaNo_Touroku.SelectedIndex)).Equals(shokenStartNo) Then
                    ' Same hokensya: the decision is left to CheckOverlappingHokenNo, which
                    ' receives both date controls, the existing row's dates and the code WKN167.
                    CheckOverlappingHokenNo(Me.ied_Snengetsu_Jusyochi, Me.ied_Enengetsu_Jusyochi, exitingStartDate, existingEndDate, "WKN167")
                Else
                    ' Three tests detect an overlap: the new start lies inside the existing
                    ' period, the new end lies inside it, or the new period encloses it. For
                    ' example, with existing 20150401–20150930 and new 20150601–20151231, the
                    ' start 20150601 lies between the bounds, so ret becomes True. These string
                    ' comparisons order dates correctly only while both sides have the same
                    ' fixed-width digit form.
                    If (startDate.CompareTo(exitingStartDate) >= 0 AndAlso startDate.CompareTo(existingEndDate) <= 0) _
                    OrElse (endDate.CompareTo(exitingStartDate) >= 0 AndAlso endDate.CompareTo(existingEndDate) <= 0) _
                         OrElse (startDate.CompareTo(exitingStartDate) <= 0 AndAlso endDate.CompareTo(existingEndDate) >= 0) Then
                        ret = True
                    End If

                End If
            End If
        Next
        Return ret
    End Function

    ''' <summary>画面の入力項目からオブジェクトを組み立てる</summary>
    ''' <returns>ユーザの加入情報</returns>
    ''' <remarks></remarks>
    Private Function AssembleUserJusyochiInfo() As MUser.TO.UserJusyochi

        '画面上で入力された開始年月終了年月を変換する
        Dim startDate As String = DateUtil.ToDominicalMonth(Me.ied_Snengetsu_Jusyochi.JapaneseDate)
        Dim endDate As String = DateUtil.ToDominicalMonth(Me.ied_Enengetsu_Jusyochi.JapaneseDate)

        '請求保険者番号をとる処理 
        Dim selectedSSHoken As String = CStr(Me.icmb_HokensyaNo_Touroku.SelectedItem)
        ' The selected item's text is split by position. The first six characters are the code,
        ' character 6 is skipped, and the rest is the name, so "123456 ABC" gives "123456" and
        ' "ABC". An item shorter than seven characters would make Substring throw.
        Dim strSSHokensyaCD As String = selectedSSHoken.Substring(0, 6)
        Dim strHokensyaName As String = selectedSSHoken.Substring(7)

        Dim ssJusyochiJouhou As New MUser.TO.UserJusyochi(startDate, endDate)
        ssJusyochiJouhou.SetSSHokensyaCD(strSSHokensyaCD)
        ssJusyochiJouhou.SetHokensyaName(strHokensyaName)
        Return ssJusyochiJouhou

    End Function


    ''' <summary>選択された行の時折情報を返す</summary>
    ''' <returns>選択された行の時折情報</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedUserJusyochiInfo() As MUser.TO.UserJusyochi
        ' btn_Down6_Click and btn_Delete6_Click call this before SetUserJusyochiInfo rebuilds the
        ' grid, while CurrentRow still points at the row being edited or deleted.
        Dim index As Integer = Me.spr_JusyochiList.CurrentRow.Index
        Return DirectCast(Me.spr_JusyochiList.Rows(index).Cells(4).Value, MUser.TO.UserJusyochi)
    End Function

    ''' <summary>時折情報の[下へ]ボタン押下処 </summary>
    ''' <remarks></remarks>
    Private Sub btn_Down6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down6.Click

        ' The order matters: validation runs first, then the new object is built. The selected
        ' record is removed only after confirmation, and before the grid is rebuilt from
        ' currentUser.
        Try
            '入力チェック
            If CheckJusyochiData() Then
                ' A True result means there is an overlap with a different hokensya. Answering No
                ' leaves the inputs as they are, and nothing is added.
                If MessageBoxViewer.ShowDialog("QKC060") = DialogResult.No Then
                    Return
                End If
            End If

            Dim userJusyochi As MUser.TO.UserJusyochi = AssembleUserJusyochiInfo()

            If Me.userJusyochiEditting Then
                If MessageBoxViewer.ShowDialog("QKC009") = Windows.Forms.DialogResult.Yes Then
                    ' Editing replaces the record by removing the selected object and adding the
                    ' new one. Declining QKC009 abandons the change and stays in editing mode.
                    Me.currentUser.RemoveUserJusyochiInfo(GetSelectedUserJusyochiInfo())
                    Me.currentUser.AddUserJusyochiInfo(userJusyochi)
                Else
                    Return
                End If
            Else
                Me.currentUser.AddUserJusyochiInfo(userJusyochi)
            End If

            '時折情報を画面にセットする
            Me.SetUserJusyochiInfo(Me.currentUser)

            '選択されている行を変更する
            Me.SelectUserJusyochiInfoRow(userJusyochi)

            Me.SetUserJusyochiDefaultMode()

        Catch ex As InvalidDataException
            ' The exception carries a message code, optional parameters and optionally the
            ' offending control. That control is focused so the user can correct the entry.
            If ex.GetParams() IsNot Nothing Then
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode())
            End If

            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex2 As Business.BusinessException
            ' A BusinessException, for example from the add or remove calls, is shown as an error
            ' dialog. SetUserJusyochiDefaultMode is then skipped, so the editing state is
            ' unchanged.
            MessageBoxViewer.ShowErrorDialog(ex2)
        End Try
    End Sub

    ''' <summary>時折情報の[更新]ボタン押下処理</summary>
    ''' <remarks></remarks>
    Private Sub btn_Up6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up6.Click
        ' In strIsRef mode the row is opened without a prompt. Otherwise, opening a row while
        ' already editing needs a Yes on QKC002, and No keeps the current edit untouched.
        If strIsRef = True Then
            SetJusyochiUpdateMode()
        Else
            If Me.userJusyochiEditting Then
                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                    SetJusyochiUpdateMode()
                Else
                    Exit Sub
                End If
            Else
                SetJusyochiUpdateMode()
            End If
        End If
        ' The selected row's values are loaded only after the mode has been set.
        SetUserJusyochiInfoData()
        SetComboBoxBackColor(Drawing.Color.White, Me.icmb_HokensyaNo_Touroku)
    End Sub

    ''' <summary>時折情報の[削除]ボタン押下処理</summary>
    ''' <remarks></remarks>
    Private Sub btn_Delete6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete6.Click
        If MessageBoxViewer.ShowDialog("QKC003") = Windows.Forms.DialogResult.Yes Then
            Dim index As Integer = Me.spr_JusyochiList.CurrentRow.Index
            ' The object in column 4 of the current row is removed from currentUser, and the grid
            ' is then rebuilt from what remains.
            Me.currentUser.RemoveUserJusyochiInfo(GetSelectedUserJusyochiInfo())

            '時折情報をセットする
            Me.SetUserJusyochiInfo(Me.currentUser)

            Me.SetUserJusyochiDefaultMode()
        End If


    End Sub

    ''' <summary>時折情報をダブルクリックした時の処理</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているインスタンス</param>
    ''' <remarks></remarks>
    Private Sub spr_JusyochiList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_JusyochiList.CellDoubleClick
        ' A header cell has RowIndex -1. In that case focus moves to btn_Down6 instead of opening
        ' a row.
        If e.RowIndex < 0 Then '列名を含むセルのダブルクリックの場合は「下へ」ボタンに移動する
            Me.ActiveControl = btn_Down6
            Return
        End If

        ' The clicked row is narrowed to its first cell, then the Up handler runs exactly as if
        ' the button had been pressed.
        Me.spr_JusyochiList.ClearSelection()
        Me.spr_JusyochiList.Rows(e.RowIndex).Cells(0).Selected = True
        Me.btn_Up6_Click(sender, e)
    End Sub

    ''' <summary>時折情報をクリックした時の処理</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているインスタンス</param>
    ''' <remarks></remarks>
    Private Sub spr_JusyochiList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_JusyochiList.CellClick
        ' Clicks on the header are ignored, and a row click leaves only that row's first cell
        ' selected.
        If e.RowIndex >= 0 Then
            Me.spr_JusyochiList.ClearSelection()
            Me.spr_JusyochiList.Rows(e.RowIndex).Cells(0).Selected = True
        End If

    End Sub

    ''' <summary>時折画面の「戻る」ボタン押下処理</summary>
    ''' <remarks></remarks>
    Private Sub btn_BackJusyochi_Click(sender As Object, e As EventArgs) Handles btn_BackJusyochi.Click
        ' Switches tab_Main to the tab at index 5.
        Me.tab_Main.SelectedIndex = 5
    End Sub

#End Region


#Region " Sub(処理ボタン押下処理) "

    ''' <summary>加算中の開始年月を変更</summary>
    ''' <remarks></remarks>
    Private Sub ied_SNengetsu_Syahuku_DateChanged() Handles ied_SNengetsu_Syahuku.DateChanged
        ' Every edit to the Syahuku inputs, whether a date, the combo, the rate or the note, goes
        ' through ChangedSyahukuMode.
        Me.ChangedSyahukuMode()
    End Sub

    ''' <summary>加算中の終了年月を変更</summary>
    ''' <remarks></remarks>
    Private Sub ied_ENengetsu_Syahuku_DateChanged() Handles ied_ENengetsu_Syahuku.DateChanged
        Me.ChangedSyahukuMode()
    End Sub

    ''' <summary>削除キーの入力状態（加算中の保険者）</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_HokensyaNo_Syahuku_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_HokensyaNo_Syahuku.KeyDown

        ' The Delete key clears the combo by setting SelectedIndex to -1, which leaves no hokensya
        ' selected.
        If e.KeyCode = Keys.Delete Then

            ' 値を空にする
            Me.icmb_HokensyaNo_Syahuku.SelectedIndex = -1
            Return
        End If

    End Sub

    ''' <summary>加算中の保険者を変更</summary>
    ''' <remarks></remarks>
    Private Sub icmb_HokensyaNo_Syahuku_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_HokensyaNo_Syahuku.SelectedIndexChanged
        Me.ChangedSyahukuMode()
    End Sub

    '2008/08/14 負担軽減率に10を足し算すると加算額が変わった場合であっても画面が「注意モード」に変わらないバグへの対応開始 --------------------------------------------------------------------------
    ''' <summary>加算中の負担軽減率を変更</summary>
    ''' <remarks></remarks>
    Private Sub inm_Keigenritsu_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Keigenritsu.TextChanged
        '保険者番号は初期値の設定も行なわれるので、ChangedSyahukuModeは必ず処理を行なう
        Me.ChangedSyahukuMode()
    End Sub
    '2008/08/14 負担軽減率に10を足し算すると加算額が変わった場合であっても画面が「注意モード」に変わらないバグへの対応終了 --------------------------------------------------------------------------

    ''' <summary>加算中の備考を変更</summary>
    ''' <remarks></remarks>
    Private Sub imsk_Bikou_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imsk_Bikou.TextChanged
        Me.ChangedSyahukuMode()
    End Sub
#End Region

#Region " Private Sub(その他) "

    ''' <summary>画面の入力項目から低所得者減免オブジェクトを作成する</summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleUserSocialWelfareReduction() As MUser.TO.UserSocialWelfareReduction

        '画面上で入力された開始年月終了年月を変換する
        Dim startDate As String = DateUtil.ToDominicalMonth(Me.ied_SNengetsu_Syahuku.JapaneseDate)
        ' The same converted months are passed to the constructor and then set again through
        ' SetStartMonth and SetEndMonth.
        Dim endDate As String = DateUtil.ToDominicalMonth(Me.ied_ENengetsu_Syahuku.JapaneseDate)

        ' The claim number is read from SubItems at SelectedIndex, so a selection must exist;
        ' btn_Down5_Click runs ChecSyahukukData first. The rate is stored as a tenfold integer: an
        ' entry of 2.5 becomes 25, and SetUserSocialWelfareReductionData divides it by 10 to show
        ' it again.
        Dim userReduction As New MUser.TO.UserSocialWelfareReduction(startDate, endDate)

        '開始年月
        userReduction.SetStartMonth(DateUtil.ToDominicalMonth(Me.ied_SNengetsu_Syahuku.JapaneseDate))

        '終了年月
        userReduction.SetEndMonth(DateUtil.ToDominicalMonth(Me.ied_ENengetsu_Syahuku.JapaneseDate))

        '請求保険者番号
        userReduction.SetClaimInsuranceNo(CStr(Me.icmb_HokensyaNo_Syahuku.SubItems(Me.icmb_HokensyaNo_Syahuku.SelectedIndex)))

        '負担軽減率
        userReduction.SetReductionRate(CInt(Convert.ToSingle(Me.inm_Keigenritsu.Value) * 10))

        '備考(参照列)
        userReduction.SetReferenceColumn(Me.imsk_Bikou.Text)

        Return userReduction

    End Function

    ''' <summary>低所得者減免の入力チェック</summary>
    ''' <remarks></remarks>
    Private Sub ChecSyahukukData()

        ''背景色を白に
        SetUserSyahukuAllControlBackColor(Drawing.Color.White)

        '必須項目チェック

        CheckRequire(Me.ied_SNengetsu_Syahuku)
        CheckRequire(Me.ied_ENengetsu_Syahuku)

        CheckFirstSpeceRequire(Me.icmb_HokensyaNo_Syahuku)

        '開始日チェック
        '20051001
        CheckStartRange(Me.ied_SNengetsu_Syahuku, "20051001")

        '終了日チェック
        '201504
        CheckEndRange201504(Me.ied_ENengetsu_Syahuku, "201504")

        ' The start must pass the 20051001 bound and the end the 201504 bound before the start/end
        ' ordering is checked.
        CheckRange(Me.ied_SNengetsu_Syahuku, Me.ied_ENengetsu_Syahuku, New String() {"終了年月", "開始年月"})

        '負担軽減率のチェック
        If Convert.ToSingle(Me.inm_Keigenritsu.Value()) <= 0 OrElse Convert.ToSingle(Me.inm_Keigenritsu.Value) > 100 Then

            '負担軽減率
            Me.inm_Keigenritsu.BackColor = Color.Pink
            ' The rate must be greater than 0 and at most 100, so 0 and 100.5 fail while 100
            ' passes. On failure the control turns pink and the exception carries WKW020 and the
            ' control, which btn_Down5_Click then focuses.
            Throw New InvalidDataException("WKW020", Me.inm_Keigenritsu)
        Else
            '負担軽減率
            Me.inm_Keigenritsu.BackColor = Color.White

        End If

        ' Overlap with existing rows is checked only when adding. While editing, no row is
        ' compared, so the edited record is not reported against itself.
        If Not Me.syahukuEditting Then
            Dim startDate As String
            Dim endDate As String

            '既存レコードと被ってないかチェック
            For i As Integer = 0 To Me.spr_SyahukuList.RowCount - 1
                ' Columns 0 and 1 hold the start and end as display text and are converted with
                ' True and False, as in the Jusyochi check. Each row is then tested by
                ' CheckOverlapping with the code WKW014.
                startDate = DateUtil.ToDominicalDate(CStr(Me.spr_SyahukuList.Rows(i).Cells(0).Value), True)
                endDate = DateUtil.ToDominicalDate(CStr(Me.spr_SyahukuList.Rows(i).Cells(1).Value), False)

                CheckOverlapping(Me.ied_SNengetsu_Syahuku, Me.ied_ENengetsu_Syahuku, startDate, endDate, "WKW014")
            Next
        End If

    End Sub

    ''' <summary>指定されたオブジェクトに一致する行を選択済みにする</summary>
    ''' <param name="userSocialWelfareReduction"></param>
    ''' <remarks></remarks>
    Private Sub SelectUserSocialWelfareReductionRow(ByVal userSocialWelfareReduction As MUser.TO.UserSocialWelfareReduction)
        '開始年月が同じであればよいとする
        For i As Integer = 0 To Me.spr_SyahukuList.RowCount - 1
            ' Rows are matched on start month only, so the first row whose column 0 converts to
            ' the object's start month is selected.
            If DateUtil.ToDominicalMonth(CStr(Me.spr_SyahukuList.Rows(i).Cells(0).Value)).Equals(userSocialWelfareReduction.GetStartMonth()) Then
                SelectUserSocialWelfareReductionRow(i)
                Exit For
            End If
        Next
    End Sub

#End Region

#Region " Private Sub(ボタン) "

    ''' <summary>低所得者の[下へ]ボタン押下処</summary>
    ''' <remarks></remarks>
    Private Sub btn_Down5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Down5.Click


        Try
            '入力チェック
            ChecSyahukukData()

            ' Unlike the Jusyochi panel, editing calls ModifyUserSocialWelfareReduction with the
            ' new object instead of removing and then adding.
            Dim userReduction As MUser.TO.UserSocialWelfareReduction = AssembleUserSocialWelfareReduction()

            If Me.syahukuEditting Then
                If MessageBoxViewer.ShowDialog("QKC009") = Windows.Forms.DialogResult.Yes Then
                    Me.currentUser.ModifyUserSocialWelfareReduction(userReduction)
                Else
                    Return
                End If
            Else
                Me.currentUser.AddUserSocialWelfareReduction(userReduction)
            End If

            '低所得者減免情報を画面にセットする
            Me.SetUserSocialWelfareReduction(Me.currentUser)

            '選択されている行を変更する
            Me.SelectUserSocialWelfareReductionRow(userReduction)

            ' The grid is rebuilt from currentUser before the row is reselected, so the selection
            ' refers to the redrawn rows.
            Me.SetSyahukuDefaultMode()

        Catch ex As InvalidDataException
            If ex.GetParams() IsNot Nothing Then
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            Else
                MessageBoxViewer.ShowDialog(ex.GetCode())
            End If

            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex2 As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex2)
        End Try
    End Sub

    ''' <summary>加算中の[更新]ボタン押下処理</summary>
    ''' <remarks></remarks>
    Private Sub SetSyahukukUpdateMode()

        ' The inputs are cleared and their colours reset first. SetUserSocialWelfareReductionData
        ' must run afterwards to refill them from the selected row, which btn_Up5_Click does.
        Me.ClearSyahukuData()
        ''背景色を白に
        SetUserSyahukuAllControlBackColor(Drawing.Color.White)


        Me.ied_SNengetsu_Syahuku.Focus()
        ' Delete is disabled while editing. Once syahukuEditting is True, ChecSyahukukData skips
        ' the overlap scan, Down modifies instead of adding, and SelectionChanged stops toggling
        ' btn_Delete5.
        Me.btn_Delete5.Enabled = False
        '更新モードに
        Me.syahukuEditting = True
        Me.spr_SyahukuList.TabStop = False

        ' In strIsRef mode the input group is disabled, so the loaded row can only be viewed.
        If strIsRef = True Then
            Me.grp_Syahuku.Enabled = False
        Else
            Me.grp_Syahuku.Enabled = True

        End If

    End Sub

    ''' <summary>選択された行の低所得者情報を返す</summary>
    ''' <returns>選択された行の低所得者情報</returns>
    ''' <remarks></remarks>
    Private Function GetSelectedUserSocialWelfareReduction() As MUser.TO.UserSocialWelfareReduction
        Dim index As Integer = Me.spr_SyahukuList.CurrentRow.Index
        ' Column 5 of each Syahuku row holds the UserSocialWelfareReduction object.
        Return DirectCast(Me.spr_SyahukuList.Rows(index).Cells(5).Value, MUser.TO.UserSocialWelfareReduction)

    End Function

    ''' <summary>低所得者減免データに空行のデータがあれば消せなくする</summary>
    ''' <remarks></remarks>
    Private Sub SetUserSocialWelfareReductionData()

        ' The dates are copied from the grid's display text in columns 0 and 1, while the rate,
        ' note and hokensya come from the object in column 5. The rate is divided by 10 as a
        ' Double, so 25 shows as 2.5 and 30 shows as 3.
        Dim index As Integer = Me.spr_SyahukuList.CurrentRow.Index
        Dim userReduction As MUser.TO.UserSocialWelfareReduction = Me.GetSelectedUserSocialWelfareReduction()

        '開始年月
        Me.ied_SNengetsu_Syahuku.JapaneseDate _
              = CStr(Me.spr_SyahukuList.Rows(index).Cells(0).Value)
        '終了年月
        Me.ied_ENengetsu_Syahuku.JapaneseDate _
              = CStr(Me.spr_SyahukuList.Rows(index).Cells(1).Value)
        '負担軽減率
        Me.inm_Keigenritsu.Text = CStr(userReduction.GetReductionRate() / 10)

        '備考(参照列)
        Me.imsk_Bikou.Text = userReduction.GetReferenceColumn()

        '請求保険者
        Dim hokensyaNo As String = CType(Me.spr_SyahukuList.Rows(index).Cells(5).Value, MUser.TO.UserSocialWelfareReduction).GetClaimInsuranceNo()


        ' As in the Jusyochi panel, the search starts at item 1 and leaves the combo unchanged
        ' when no SubItems value matches.
        For i As Integer = 1 To Me.icmb_HokensyaNo_Syahuku.Items.Count - 1

            If hokensyaNo.Equals(Me.icmb_HokensyaNo_Syahuku.SubItems(i)) Then
                Me.icmb_HokensyaNo_Syahuku.SelectedIndex = i
                Exit For
            End If
        Next


        '2008/09/20-検討報告No.48　低所得者減免　追加仕様変更追加 「終了年月」を押して追加した場合のみ「終了年月」を有効にする//----

        If index.ToString().Equals("0") Then
            ' Only the top row (index 0) gets an editable end month, and for any other row both
            ' months are locked. This pairs with spr_SyahukuList_SelectionChanged, which allows
            ' deletion only on the top row.
            Me.ied_SNengetsu_Syahuku.Enabled = False
            Me.ied_ENengetsu_Syahuku.Enabled = True
        Else
            Me.ied_SNengetsu_Syahuku.Enabled = False
            Me.ied_ENengetsu_Syahuku.Enabled = False
        End If
        '//low end ------------------------------------------------------------------------

    End Sub

    ''' <summary>低所得者の[更新]ボタン押下処理</summary>
    ''' <remarks></remarks>
    Private Sub btn_Up5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Up5.Click
        ' Same confirmation rule as btn_Up6_Click: a No on QKC002 leaves the current edit in
        ' place.
        If strIsRef = True Then

            Me.SetSyahukukUpdateMode()
        Else
            If Me.syahukuEditting Then

                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                    Me.SetSyahukukUpdateMode()
                Else
                    Exit Sub
                End If
            Else
                Me.SetSyahukukUpdateMode()
            End If
        End If

        '低所得者情報データを画面にセットする
        Me.SetUserSocialWelfareReductionData()

        'オプション対応
        If strIsRef = False Then

            ' Outside strIsRef mode, the labels of the editable fields are highlighted. Label5
            ' turns lime and bold only when the end month is enabled, that is for the top row.
            ' Otherwise it goes back to the light cyan (192, 255, 255) normal style, while the
            ' hokensya and rate labels are always highlighted.
            If Me.ied_ENengetsu_Syahuku.Enabled = True Then
                Label5.BackColor = Color.Lime
                Label5.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)
            Else
                Label5.BackColor = Color.FromArgb(192, 255, 255)
                Label5.Font = New Font("ＭＳ ゴシック", 9.75F)

            End If
            Me.lbl_Hokensya_Syahuku.BackColor = Color.Lime
            Me.lbl_Hokensya_Syahuku.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)
            Me.lbl_Kigenritsu.BackColor = Color.Lime
            Me.lbl_Kigenritsu.Font = New Font("ＭＳ ゴシック", 9.75F, FontStyle.Bold)


        End If
        SetComboBoxBackColor(Drawing.Color.White, Me.icmb_HokensyaNo_Syahuku)
    End Sub

    ''' <summary>低所得者の[削除]ボタン押下処理</summary>
    ''' <remarks></remarks>
    Private Sub btn_Delete5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete5.Click

        ' After the removal, the grid is rebuilt from currentUser and the panel returns to its
        ' default mode.
        If MessageBoxViewer.ShowDialog("QKC003") = Windows.Forms.DialogResult.Yes Then
            Dim index As Integer = Me.spr_SyahukuList.CurrentRow.Index
            Me.currentUser.RemoveUserSocialWelfareReduction(GetSelectedUserSocialWelfareReduction())
            '低所得者減免情報を画面にセットする
            Me.SetUserSocialWelfareReduction(Me.currentUser)

            Me.SetSyahukuDefaultMode()
        End If

    End Sub

    ''' <summary>加算中をダブルクリックした時の処理</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているインスタンス</param>
    ''' <remarks></remarks>
    Private Sub spr_SyahukuList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_SyahukuList.CellDoubleClick
        ' A header double-click moves focus to btn_Down5, and a row double-click behaves like
        ' pressing Up.
        If e.RowIndex < 0 Then '列名を含むセルのダブルクリックの場合は「下へ」ボタンに移動する
            Me.ActiveControl = btn_Down5
            Return
        End If
        Me.spr_SyahukuList.ClearSelection()
        Me.spr_SyahukuList.Rows(e.RowIndex).Cells(0).Selected = True

        Me.btn_Up5_Click(sender, e)
    End Sub

    ''' <summary>加算中をクリックした時の処理</summary>
    ''' <param name="sender">イベントの発生元</param>
    ''' <param name="e">イベントデータを格納しているインスタンス</param>
    ''' <remarks></remarks>
    Private Sub spr_SyahukuList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_SyahukuList.CellClick
        If e.RowIndex >= 0 Then
            Me.spr_SyahukuList.ClearSelection()
            Me.spr_SyahukuList.Rows(e.RowIndex).Cells(0).Selected = True

        End If
    End Sub

    ''' <summary>加算中（新規状態の行削除は認めない）</summary>
    ''' <remarks></remarks>
    Private Sub spr_SyahukuList_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles spr_SyahukuList.SelectionChanged
        ' While editing, the delete button keeps the disabled state set by SetSyahukukUpdateMode.
        ' Otherwise it is enabled only for the top row: index 0 enables it and index 1 or more
        ' disables it. With no rows the button is left as it is.
        If Me.syahukuEditting Then
            Return
        End If
        If Me.spr_SyahukuList.RowCount > 0 Then
            If Me.spr_SyahukuList.CurrentRow.Index <= 0 Then
                Me.btn_Delete5.Enabled = True
            Else
                Me.btn_Delete5.Enabled = False
            End If
        End If

    End Sub

    '2008/12/04修正 OPTION機能追加-----------------------------------------------------------------------------------

    'OPTION 保険情報の高さ調整
    ''' <summary>保険情報の高さ調整</summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Public Sub spr_HokenList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Finds the first VScrollBar among the grid's child controls and keeps it in
        ' spr_HokenListVsBar; if there is none, the field is unchanged. The handler is removed
        ' before it is added, so repeated calls leave a single subscription. The bar is then
        ' forced visible.
        For Each ctrl As Control In datagrid.Controls
            If TypeOf ctrl Is VScrollBar Then

                spr_HokenListVsBar = CType(ctrl, VScrollBar)
                RemoveHandler spr_HokenListVsBar.VisibleChanged, AddressOf spr_HokenList_VsBar_VisibleChanged
                AddHandler spr_HokenListVsBar.VisibleChanged, AddressOf spr_HokenList_VsBar_VisibleChanged
                spr_HokenListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub

    ''' <summary>保険情報の高さ調整</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_HokenList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        'ロード後にDataGridView項目スクロールのVisibleChanged時にイベントが走りVisibleをFalseにした直後
        'READにてDataSource設定しVisibleをTrueにしてViewの再描画を行っているため
        'データソースの直後にVScrollBarのVisibleChanged発生しVisibleFalseになりループ発生阻止としてイベント破棄後再度追加している

        RemoveHandler spr_HokenListVsBar.VisibleChanged, AddressOf spr_HokenList_VsBar_VisibleChanged
        ' The handler detaches itself while it moves and shows the bar, so its own Show call
        ' cannot re-enter it, and it reattaches at the end. A hidden bar is placed 1 pixel inside
        ' the client area's right and top edges and made 2 pixels shorter than the client height.
        ' For a 400 by 200 client area and a bar 17 wide, this gives location (382, 1) and size 17
        ' by 198.
        If Not spr_HokenListVsBar.Visible Then

            Dim inimoveY As Integer = 2
            spr_HokenListVsBar.Location = New Point(spr_HokenList.ClientRectangle.Width - spr_HokenListVsBar.Width - 1 _
                                     , 1)

            spr_HokenListVsBar.Size = New Size(spr_HokenListVsBar.Width _
                          , spr_HokenList.ClientRectangle.Height - (inimoveY))

            spr_HokenListVsBar.Show()

        End If
        AddHandler spr_HokenListVsBar.VisibleChanged, AddressOf spr_HokenList_VsBar_VisibleChanged

    End Sub

    '______________________________________________________

    ''' <summary>介護の高さ調整</summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Public Sub spr_KaigoList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Same pattern as spr_HokenList_ScrollBar_Load, for spr_KaigoList and the field
        ' spr_KaigoListVsBar.
        For Each ctrl As Control In datagrid.Controls
            If TypeOf ctrl Is VScrollBar Then

                spr_KaigoListVsBar = CType(ctrl, VScrollBar)
                RemoveHandler spr_KaigoListVsBar.VisibleChanged, AddressOf spr_KaigoList_VsBar_VisibleChanged
                AddHandler spr_KaigoListVsBar.VisibleChanged, AddressOf spr_KaigoList_VsBar_VisibleChanged
                spr_KaigoListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub

    ''' <summary>介護の高さ調整</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KaigoList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same detach, reposition and reattach steps as the HokenList handler, sized against
        ' spr_KaigoList's client area.
        RemoveHandler spr_KaigoListVsBar.VisibleChanged, AddressOf spr_KaigoList_VsBar_VisibleChanged

        If Not spr_KaigoListVsBar.Visible Then

            Dim inimoveY As Integer = 2
            spr_KaigoListVsBar.Location = New Point(spr_KaigoList.ClientRectangle.Width - spr_KaigoListVsBar.Width - 1 _
                                     , 1)

            spr_KaigoListVsBar.Size = New Size(spr_KaigoListVsBar.Width _
                          , spr_KaigoList.ClientRectangle.Height - (inimoveY))

            spr_KaigoListVsBar.Show()

        End If
        AddHandler spr_KaigoListVsBar.VisibleChanged, AddressOf spr_KaigoList_VsBar_VisibleChanged

    End Sub

    '______________________________________________________

    ''' <summary>公費の高さ調整</summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Public Sub spr_KouhiList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Same pattern as spr_HokenList_ScrollBar_Load, for spr_KouhiList and the field
        ' spr_KouhiListVsBar.
        For Each ctrl As Control In datagrid.Controls
            If TypeOf ctrl Is VScrollBar Then

                spr_KouhiListVsBar = CType(ctrl, VScrollBar)
                RemoveHandler spr_KouhiListVsBar.VisibleChanged, AddressOf spr_KouhiList_VsBar_VisibleChanged
                AddHandler spr_KouhiListVsBar.VisibleChanged, AddressOf spr_KouhiList_VsBar_VisibleChanged
                spr_KouhiListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub

    ''' <summary>公費の高さ調整</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_KouhiList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same detach, reposition and reattach steps, sized against spr_KouhiList's client area.
        RemoveHandler spr_KouhiListVsBar.VisibleChanged, AddressOf spr_KouhiList_VsBar_VisibleChanged

        If Not spr_KouhiListVsBar.Visible Then

            Dim inimoveY As Integer = 2
            spr_KouhiListVsBar.Location = New Point(spr_KouhiList.ClientRectangle.Width - spr_KouhiListVsBar.Width - 1 _
                                     , 1)

            spr_KouhiListVsBar.Size = New Size(spr_KouhiListVsBar.Width _
                          , spr_KouhiList.ClientRectangle.Height - (inimoveY))

            spr_KouhiListVsBar.Show()

        End If
        AddHandler spr_KouhiListVsBar.VisibleChanged, AddressOf spr_KouhiList_VsBar_VisibleChanged
    End Sub
    'OPTION 負担額上限額設定情報の高さ調整
    '______________________________________________________

    ''' <summary>負担額上限額設定情報の高さ調整</summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Public Sub spr_FutanList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Same pattern as spr_HokenList_ScrollBar_Load, for spr_FutanList and the field
        ' spr_FutanListVsBar.
        For Each ctrl As Control In datagrid.Controls
            If TypeOf ctrl Is VScrollBar Then

                spr_FutanListVsBar = CType(ctrl, VScrollBar)
                RemoveHandler spr_FutanListVsBar.VisibleChanged, AddressOf spr_FutanList_VsBar_VisibleChanged
                AddHandler spr_FutanListVsBar.VisibleChanged, AddressOf spr_FutanList_VsBar_VisibleChanged
                spr_FutanListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub

    ''' <summary>負担額上限額設定情報の高さ調整</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_FutanList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same detach, reposition and reattach steps, sized against spr_FutanList's client area.
        RemoveHandler spr_FutanListVsBar.VisibleChanged, AddressOf spr_FutanList_VsBar_VisibleChanged

        If Not spr_FutanListVsBar.Visible Then

            Dim inimoveY As Integer = 2
            spr_FutanListVsBar.Location = New Point(spr_FutanList.ClientRectangle.Width - spr_FutanListVsBar.Width - 1 _
                                     , 1)

            spr_FutanListVsBar.Size = New Size(spr_FutanListVsBar.Width _
                          , spr_FutanList.ClientRectangle.Height - (inimoveY))

            spr_FutanListVsBar.Show()

        End If
        AddHandler spr_FutanListVsBar.VisibleChanged, AddressOf spr_FutanList_VsBar_VisibleChanged
    End Sub

    ''' <summary>時折情報の高さ調整</summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Public Sub spr_JusyochiList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Same pattern as spr_HokenList_ScrollBar_Load, for spr_JusyochiList and the field
        ' spr_JusyochiListVsBar.
        For Each ctrl As Control In datagrid.Controls
            If TypeOf ctrl Is VScrollBar Then

                spr_JusyochiListVsBar = CType(ctrl, VScrollBar)
                RemoveHandler spr_JusyochiListVsBar.VisibleChanged, AddressOf spr_JusyochiList_VsBar_VisibleChanged
                AddHandler spr_JusyochiListVsBar.VisibleChanged, AddressOf spr_JusyochiList_VsBar_VisibleChanged
                spr_JusyochiListVsBar.Visible = True
                Exit For
            End If
        Next

    End Sub

    ''' <summary>時折情報の高さ調整</summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_JusyochiList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Same detach, reposition and reattach steps, sized against spr_JusyochiList's client
        ' area.
        RemoveHandler spr_JusyochiListVsBar.VisibleChanged, AddressOf spr_JusyochiList_VsBar_VisibleChanged

        If Not spr_JusyochiListVsBar.Visible Then

            Dim inimoveY As Integer = 2
            spr_JusyochiListVsBar.Location = New Point(spr_JusyochiList.ClientRectangle.Width - spr_JusyochiListVsBar.Width - 1 _
                                     , 1)

            spr_JusyochiListVsBar.Size = New Size(spr_JusyochiListVsBar.Width _
                          , spr_JusyochiList.ClientRectangle.Height - (inimoveY))

            spr_JusyochiListVsBar.Show()

        End If
        AddHandler spr_JusyochiListVsBar.VisibleChanged, AddressOf spr_JusyochiList_VsBar_VisibleChanged
    End Sub

    ''' <summary>低所得者減免情報(加算中)の行位置調整（最初の一行が押されて選択されるまで続けた際見た目が悪いため）</summary>
    ''' <param name="datagrid"></param>
    ''' <remarks></remarks>
    Public Sub spr_SyahukuList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Same search and single subscription as the other grids, storing the bar in
        ' spr_SyahukuListVsBar and attaching spr_SyahukuList_VsBar_VisibleChanged before forcing
        ' the bar visible.
        For Each ctrl As Control In datagrid.Controls
            If TypeOf ctrl Is VScrollBar Then

                spr_SyahukuListVsBar = CType(ctrl, VScrollBar)
                RemoveHandler spr_SyahukuListVsBar.VisibleChanged, AddressOf spr_SyahukuList_VsBar_VisibleChanged
                AddHandler spr_SyahukuListVsBar.VisibleChanged, AddressOf spr_SyahukuList_VsBar_VisibleChanged

                spr_SyahukuListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub

#End Region

End Class
End Namespace
