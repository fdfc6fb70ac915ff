' Fills the user list grid, filters it by the first kana of each user's furigana, and sets which
' toolbar buttons are enabled for the selected row. Changing the display combo reloads the data
' with CreateUserList and SearchUserList. Changing the display combo or the kana tab then goes
' through SetTabControlSort into SetSelectedList, which fills the grid and calls SelectRiyosya and
' SetInfo. The shared fields are currentUsers, selectedRowNumber and keepedTopRow. The eventCtl
' flag stops a handler from running again while a reload is in progress. Grid columns 9 and 10
' hold "○" markers that decide both the button state and the double-click action.
Imports Common.Util.Logger
Imports Business
Imports Business.Ledger.MUser.TO
Imports Business.Invoice.CreationFacade
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MJigyosha
Imports Business.Invoice.Facade
Imports Business.Master.MInsurance
Imports Business.Sender
Imports UI.User
Imports UI.Invoice.Print

Namespace UI.Invoice
''' <summary>
''' 利用者選択画面のコントロール
''' </summary>
Partial Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl

#Region "<変数宣言>"

#End Region

#Region "<赤札並び順取得>"
    ''' <summary>
    ''' 赤札並び順取得
    ''' </summary>
    ''' <returns>ユーザオブジェクトコレクション</returns>
    ''' <remarks></remarks>
    Public Function GetAkasatanaLEdit() As ArrayList
        ' Builds a new list and leaves currentUsers unchanged. Tab indexes 1 to 10 match the kana
        ' rows in the order of the cases below, and index 11 takes every user that no row matches.
        ' Index 0 never selects anyone here, because SetTabControlSort shows currentUsers directly
        ' for that tab.
        Dim userList As ArrayList = New ArrayList

        For i As Integer = 0 To currentUsers.Count - 1
            Dim user As CreationUser = currentUsers.Item(i)

            Dim kana As String = ""

            ' When the furigana is empty, kana stays "", which falls into Case Else, so that user
            ' appears only on tab 11.
            If Not user.GetHurigana.Equals("") Then
                kana = user.GetHurigana.Substring(0, 1)
            Else
                ' Pass.
            End If

            ' Only the first character is matched, and only against half-width katakana. A voiced
            ' reading such as "ｶﾞ" is stored as "ｶ" followed by a separate mark, so it lands on
            ' tab 2. A full-width or hiragana first character goes to Case Else.
            Select Case kana

                Case "ｱ", "ｲ", "ｳ", "ｴ", "ｵ"
                    If gtab_AkasatanaSort.SelectedIndex = 1 Then
                        userList.Add(user)
                    End If

                Case "ｶ", "ｷ", "ｸ", "ｹ", "ｺ"
                    If gtab_AkasatanaSort.SelectedIndex = 2 Then
                        userList.Add(user)
                    End If

                Case "ｻ", "ｼ", "ｽ", "ｾ", "ｿ"
                    If gtab_AkasatanaSort.SelectedIndex = 3 Then
                        userList.Add(user)
                    End If

                Case "ﾀ", "ﾁ", "ﾂ", "ﾃ", "ﾄ"
                    If gtab_AkasatanaSort.SelectedIndex = 4 Then
                        userList.Add(user)
                    End If

                Case "ﾅ", "ﾆ", "ﾇ", "ﾈ", "ﾉ"
                    If gtab_AkasatanaSort.SelectedIndex = 5 Then
                        userList.Add(user)
                    End If

                Case "ﾊ", "ﾋ", "ﾌ", "ﾍ", "ﾎ"
                    If gtab_AkasatanaSort.SelectedIndex = 6 Then
                        userList.Add(user)
                    End If

                Case "ﾏ", "ﾐ", "ﾑ", "ﾒ", "ﾓ"
                    If gtab_AkasatanaSort.SelectedIndex = 7 Then
                        userList.Add(user)
                    End If

                ' The ya row has only three kana, so only these three map to tab 8.
                Case "ﾔ", "ﾕ", "ﾖ"
                    If gtab_AkasatanaSort.SelectedIndex = 8 Then
                        userList.Add(user)
                    End If

                Case "ﾗ", "ﾘ", "ﾙ", "ﾚ", "ﾛ"
                    If gtab_AkasatanaSort.SelectedIndex = 9 Then
                        userList.Add(user)
                    End If

                ' ﾜ, ｦ and ﾝ all share tab 10.
                Case "ﾜ", "ｦ", "ﾝ"
                    If gtab_AkasatanaSort.SelectedIndex = 10 Then
                        userList.Add(user)
                    End If

                Case Else
                    If gtab_AkasatanaSort.SelectedIndex = 11 Then
                        userList.Add(user)
                    End If

            End Select

        Next

        ' Users keep the same relative order they had in currentUsers.
        Return userList

    End Function
#End Region

#Region "<選択行リストセット　上に移動したｇ220>"
    ''' <summary>
    ''' 選択行リストセット
    ''' </summary>
    ''' <param name="list">ユーザオブジェクトコレクション</param>
    Public Sub SetSelectedList(ByVal list As IList)
        ' Setting the count to 0 first clears every old row, so all rows below are rebuilt from
        ' scratch.
        spr_List.RowCount = 0
        spr_List.RowCount = list.Count

        ' An empty result turns off every toolbar action and the display combo, but the filter
        ' inputs stay enabled in both branches so the user can search again.
        If spr_List.RowCount = 0 Then
            tlb_btn_Reference.Enabled = False
            tlb_btn_New.Enabled = False
            tlb_btn_Open.Enabled = False
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = False
            tlb_btn_BatchPrint.Enabled = False

            icmb_Hyoji.Enabled = False

            ipm_Furigana.Enabled = True
            ipm_HihokensyaNo.Enabled = True
            icmb_HokensyaNo.Enabled = True
            icmb_KaigoCondition.Enabled = True
            btn_Refine.Enabled = True
            btn_Clear.Enabled = True

        Else
            icmb_Hyoji.Enabled = True

            ipm_Furigana.Enabled = True
            ipm_HihokensyaNo.Enabled = True
            icmb_HokensyaNo.Enabled = True
            icmb_KaigoCondition.Enabled = True
            btn_Refine.Enabled = True
            btn_Clear.Enabled = True
        End If

        For rowCount As Integer = 0 To list.Count - 1
            Dim creationUserData As CreationUser = list(rowCount)

            'フィールーにデータをセット
            spr_List.Rows(rowCount).Cells(0).Value = rowCount + 1

            spr_List.Rows(rowCount).Cells(1).Value = creationUserData.GetName
            spr_List.Rows(rowCount).Cells(2).Value = creationUserData.GetHurigana
            spr_List.Rows(rowCount).Cells(3).Value = creationUserData.GetInsuredNo

            ' Shows the six characters that start at index 2, for example "12345678" becomes
            ' "345678". An insurance number shorter than 8 characters makes Substring throw
            ' ArgumentOutOfRangeException.
            spr_List.Rows(rowCount).Cells(4).Value = creationUserData.GetInsuranceNo.Substring(2, 6)

            Dim userData As Business.Ledger.MUser.TO.User = creationUserData.GetUser

            ' Life-insurance users show the fixed text "生単". Other users show their benefit rate
            ' with "%" added, for example "90" becomes "90%", or an empty cell when no rate is
            ' set.
            If Not creationUserData.GetUser.IsLifeInsurance Then
                If Not String.IsNullOrEmpty(userData.GetBenefitRate) Then
                    spr_List.Rows(rowCount).Cells(5).Value = userData.GetBenefitRate + "%"
                Else
                    spr_List.Rows(rowCount).Cells(5).Value = String.Empty
                End If
            Else
                spr_List.Rows(rowCount).Cells(5).Value = "生単"
            End If

            ' With no care state, columns 6 to 8 stay empty for this row.
            Dim careState As UserCareState = userData.GetUserCareState
            If Not IsNothing(careState) Then
                spr_List.Rows(rowCount).Cells(6).Value = careState.GetCareStateName
                spr_List.Rows(rowCount).Cells(7).Value = Util.DateUtil.ToJapaneseDate(careState.GetStartDate)
                spr_List.Rows(rowCount).Cells(8).Value = Util.DateUtil.ToJapaneseDate(careState.GetEndDate)
            Else
                ' Pass.
            End If


            ' SelectRiyosya and the double-click handler compare columns 9 and 10 against exactly
            ' "○" and "", so changing either marker also changes their behaviour.
            If creationUserData.GetUntransmissionData Then
                spr_List.Rows(rowCount).Cells(9).Value = "○"
            Else
                spr_List.Rows(rowCount).Cells(9).Value = ""
            End If
            If creationUserData.GetTransmittedData Then
                spr_List.Rows(rowCount).Cells(10).Value = "○"
            Else
                spr_List.Rows(rowCount).Cells(10).Value = ""
            End If

            ' オブジェクトセット
            spr_List.Rows(rowCount).Cells(11).Value = creationUserData


            ' Button state is worked out again on each pass from whichever row is currently
            ' selected. Once the loop ends, it reflects that row with all cells filled.
            SelectRiyosya(spr_List.SelectedRows(0).Index)
        Next

        ' Stores the selected index in selectedRowNumber and calls SetInfo(True) when the grid has
        ' rows, or SetInfo(False) when it is empty.
        If spr_List.RowCount > 0 Then
            ' 選択行数を保持する。
            selectedRowNumber = spr_List.SelectedRows(0).Index

            SetInfo(True)
        Else
            SetInfo(False)
        End If

    End Sub
#End Region

#Region "<表示Ｃｂｏ選択変更時の処理>"
    ''' <summary>
    ''' 表示コンボボックス選択変更時
    ''' </summary>
    Private Sub icmb_Hyoji_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
        Handles icmb_Hyoji.SelectedIndexChanged

        ' eventCtl is cleared during the reload so that selection changes caused by the reload do
        ' not start another one. CreateUserList runs before SearchUserList, and the saved row
        ' positions are reset before the grid is redrawn.
        If icmb_Hyoji.SelectedItem IsNot Nothing Then
            If eventCtl Then
                eventCtl = False

                CreateUserList()

                SearchUserList()

                ' 選択行数・上部行数の初期化
                selectedRowNumber = 0
                keepedTopRow = 0

                SetTabControlSort()

                eventCtl = True

            End If
        End If

    End Sub
#End Region

#Region "<タブ選択変更時の処理>"
    ''' <summary>
    ''' タブコントロールの並び順設定
    ''' </summary>
    Private Sub SetTabControlSort()

        ' Tab 0 shows every loaded user without filtering. Any other tab shows only the users that
        ' GetAkasatanaLEdit picks for it.
        If gtab_AkasatanaSort.SelectedIndex = 0 Then

            SetSelectedList(currentUsers)

        Else

            SetSelectedList(GetAkasatanaLEdit)

        End If


    End Sub

    ''' <summary>
    ''' 利用者一覧に選択変更があったときの処理
    ''' </summary>
    Private Sub spr_List_SelectionChanged(sender As Object, e As System.EventArgs) _
        Handles spr_List.SelectionChanged

        ' Does nothing while the grid is empty. A selected row whose sequence cell is still empty,
        ' as happens while SetSelectedList is filling the grid, skips the button update.
        If spr_List.RowCount > 0 Then

            If spr_List.SelectedRows.Count > 0 Then
                If Not IsNothing(spr_List.SelectedRows(0).Cells(0).Value) Then
                    SelectRiyosya(spr_List.SelectedRows(0).Index)
                Else
                End If
            End If

            If spr_List.SelectedRows.Count > 0 Then
                selectedRowNumber = spr_List.SelectedRows(0).Index
                SetInfo(True)
            Else
                SetInfo(False)
            End If

        Else

        End If

    End Sub

    ''' <summary>
    ''' 利用者選択時処理　利用者選択行のボタン設定
    ''' </summary>
    ''' <param name="sentakuRow">選択された行インデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectRiyosya(ByVal sentakuRow As Integer)

        ' Covers all four marker combinations. Unsent only, and both markers, allow open and
        ' delete but not new. Sent only allows new and reference but not open or delete. Neither
        ' marker allows only new and batch print. Batch print is enabled in every case.
        If spr_List.Rows(sentakuRow).Cells(9).Value.ToString = "○" AndAlso spr_List.Rows(sentakuRow).Cells(10).Value.ToString = "" Then ' 未送信データ
            tlb_btn_Reference.Enabled = True
            tlb_btn_New.Enabled = False
            tlb_btn_Delete.Enabled = True
            tlb_btn_Print.Enabled = True
            tlb_btn_Open.Enabled = True
            tlb_btn_BatchPrint.Enabled = True
        ElseIf spr_List.Rows(sentakuRow).Cells(9).Value.ToString = "" AndAlso spr_List.Rows(sentakuRow).Cells(10).Value.ToString = "○" Then ' 送信済みデータ
            tlb_btn_Reference.Enabled = True
            tlb_btn_New.Enabled = True
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = True
            tlb_btn_Open.Enabled = False
            tlb_btn_BatchPrint.Enabled = True
        ElseIf spr_List.Rows(sentakuRow).Cells(9).Value.ToString = "" AndAlso spr_List.Rows(sentakuRow).Cells(10).Value.ToString = "" Then ' 新規取込
            tlb_btn_Reference.Enabled = False
            tlb_btn_New.Enabled = True
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = False
            tlb_btn_Open.Enabled = False
            tlb_btn_BatchPrint.Enabled = True
        ElseIf spr_List.Rows(sentakuRow).Cells(9).Value.ToString = "○" AndAlso spr_List.Rows(sentakuRow).Cells(10).Value.ToString = "○" Then ' 旧デーダ
            tlb_btn_Reference.Enabled = True
            tlb_btn_New.Enabled = False
            tlb_btn_Delete.Enabled = True
            tlb_btn_Print.Enabled = True
            tlb_btn_Open.Enabled = True
            tlb_btn_BatchPrint.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' SpreadSheetの行選択と選択状態内のセルの選択枠を揃える
    ''' </summary>
    ''' <param name="dataGridView">DataGridView</param>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub SetSheetViewAddSelection(ByVal dataGridView As DataGridView, ByVal row As Integer)

        ' Only updates the buttons when the grid has at least one row.
        If dataGridView.RowCount <> 0 Then

            SelectRiyosya(row)

        End If

    End Sub
#End Region

#Region "<タブ並び変え選択変更時処理>"
    ''' <summary>
    ''' 並び変え変更時
    ''' </summary>
    Private Sub gtab_AkasatanaSort_SelectedIndexChanged(sender As Object, e As System.EventArgs) _
        Handles gtab_AkasatanaSort.SelectedIndexChanged

        ' Uses the same guard as the display combo handler, but only redraws from currentUsers.
        ' The data is not reloaded.
        If eventCtl Then
            eventCtl = False

            ' 選択行数・上部行数の初期化
            selectedRowNumber = 0
            keepedTopRow = 0

            SetTabControlSort()

            eventCtl = True

        End If

    End Sub
#End Region

    ''' <summary>
    ''' 未送信データの場合、新規操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_List_CellDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_List.CellDoubleClick
        Try
            ' A row index of -1 means the header was double-clicked, so nothing happens.
            If e.RowIndex = -1 Then
                Exit Sub
            Else
                ' Marks the clicked row's first cell as selected before the action runs.
                spr_List.Rows(e.RowIndex).Cells(0).Selected = True

                ' Neither marker starts creation. A marker in column 9 opens the data, even when
                ' column 10 is also marked. Only a marker in column 10 opens it for reference. For
                ' example, a row with both markers goes to DoOpen.
                If spr_List.Rows(e.RowIndex).Cells(9).Value.ToString <> "○" AndAlso spr_List.Rows(e.RowIndex).Cells(10).Value.ToString <> "○" Then
                    DoCreation()
                ElseIf spr_List.Rows(e.RowIndex).Cells(9).Value.ToString.Equals("○") Then
                    DoOpen()
                ElseIf spr_List.Rows(e.RowIndex).Cells(10).Value.ToString.Equals("○") Then
                    DoReference()
                End If
            End If
        Catch ex As BusinessException
            ' Only BusinessException is caught here: it is logged, then shown in a dialog. Any
            ' other exception is passed on to the caller.
            Util.Logger.LogUtil.WriteLog(ex, Nothing)
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when styleNo belongs to one of the listed groups and careStateCode is one
    ''' of the codes allowed for that group. Any other style number returns False. For example,
    ''' style "27" with code "06" gives True, and style "19" with code "12" gives False. Codes are
    ''' compared as exact strings, so "8" does not match "08".
    ''' </summary>
    Private Function IsCreateStyle(ByVal careStateCode As String, ByVal styleNo As String, ByVal yyyyMM As String, ByVal IsOldMeasure As Boolean) As Boolean
        Select Case styleNo
            Case "18", "08", "09", "10", "22", "25", "31"
                Select Case careStateCode
                    Case "21", "22", "23", "24", "25"
                        Return True
                End Select
                Return False
            Case "03", "04", "05", "29", "06", "20"
                Select Case careStateCode
                    Case "11", "21", "22", "23", "24", "25"
                        Return True
                End Select
                Return False
            Case "14", "15", "16", "30", "17", "21"
                Select Case careStateCode
                    Case "12", "13"
                        Return True
                End Select
                Return False
            Case "19", "23"
                Select Case careStateCode
                    Case "13"
                        Return True
                End Select
                Return False
            Case "27"
                Select Case careStateCode
                    Case "12", "13", "06"
                        Return True
                End Select
                Return False
            Case Else
                Return False
        End Select
    End Function
End Class
End Namespace
