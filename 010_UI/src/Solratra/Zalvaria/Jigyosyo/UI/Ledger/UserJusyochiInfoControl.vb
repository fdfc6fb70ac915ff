' Maintains a user's list of 住所地特例 entries: a spread grid lists them, and an input area of start
' month, end month and insurer combo is used to add or edit one. SetHokensyaNoData fills the
' combo, and SetUserJusyochiInfo binds a User and redraws the grid sorted. Each grid row keeps its
' UserJusyochi object in column 4, and selection, edit and delete read it back from there. The
' editting flag switches between default mode, where registering adds a new entry, and update
' mode, where registering replaces the selected row's entry. Registering validates with CheckData,
' changes currentUser and then rebuilds the grid.
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
''' <summary>
''' 住所地特例情報コントロールクラス
''' </summary>
''' <remarks></remarks>
Public Class UserJusyochiInfoControl

    ' 編集モードである場合trueがセットされます
    Private editting As Boolean = False
    ''' <summary>
    ''' Set only by SetUserJusyochiInfo, so that method must run before any button handler; the
    ''' handlers add to and remove from this object directly.
    ''' </summary>
    Private currentUser As User

#Region "Constructor"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
#End Region

#Region "Private EventMethods"
    ''' <summary>
    ''' 登録ボタンが押下された時に発生するイベントです
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Down6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down6.Click

        ' Validators report failures as InvalidDataException, whose code picks the message and
        ' whose control, if any, gets focus.
        Try
            ' True means the period overlaps an entry of a different insurer; that is allowed
            ' after confirmation, while other failures throw instead.
            If CheckData() Then
                '登録確認メッセージの表示
                If MessageBoxViewer.ShowDialog("C060") = Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If

            Dim userJusyochiInfo As UserJusyochi = AssembleUserJusyochiInfo()

            ' In update mode the old entry is replaced rather than added alongside the new one.
            ' The old entry is found through the active row, which CellClick keeps on the edited
            ' row by cancelling clicks elsewhere.
            If Me.editting Then
                If MessageBoxViewer.ShowDialog("C009") = Windows.Forms.DialogResult.Yes Then
                    Me.currentUser.RemoveUserJusyochiInfo(GetSelectedUserJusyochiInfo())
                    Me.currentUser.AddUserJusyochiInfo(userJusyochiInfo)
                Else
                    ' Declining leaves update mode and the inputs as they are.
                    Return
                End If
            Else
                Me.currentUser.AddUserJusyochiInfo(userJusyochiInfo)
            End If

            ' Redraws the grid from currentUser, which re-sorts it and selects row 0; the next
            ' call then moves the selection to the new entry.
            SetUserJusyochiInfo(Me.currentUser)

            ' 登録した行をスプレッド上で選択
            SelectUserJusyochiInfoRow(userJusyochiInfo)
            ' Runs after the grid refresh, so the inputs are cleared and editting is reset only
            ' once the entry is stored.
            SetDefaultMode()
            spr_JusyochiList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' 修正ボタンが押下された時に発生するイベントです
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Up6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up6.Click

        ' When already editing, a Yes discards the unsaved input before the selected row is
        ' loaded; No keeps the current edit.
        If (Me.editting = True) Then

            If MessageBoxViewer.ShowDialog("C002") <> Windows.Forms.DialogResult.Yes Then
                Return
            End If

            SetUpdateMode()

        Else
            SetUpdateMode()
        End If

        ' Must follow SetUpdateMode, because that method clears the inputs this call then fills.
        SetUserJusyochiInfoData()

    End Sub

    ''' <summary>
    ''' 行削除ボタンが押下された時に発生するイベントです
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Delete6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete6.Click

        '削除確認メッセージの表示
        If MessageBoxViewer.ShowDialog("C003") = Windows.Forms.DialogResult.Yes Then
            Dim y As Integer = spr_JusyochiList_Sheet1.ActiveRowIndex
            ' Removes the object stored in column 4 of the active row, and then the grid is
            ' rebuilt from the user.
            currentUser.RemoveUserJusyochiInfo(GetSelectedUserJusyochiInfo())
            SetUserJusyochiInfo(Me.currentUser)
            SetDefaultMode()
        End If

    End Sub

#End Region

#Region "Public Method"
    ''' <summary>
    ''' ユーザマスタ画面でのデータチェック処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Function CheckData() As Boolean
        ' Stays False unless some row of another insurer overlaps the input period.
        Dim checkTargetIsLoop As Boolean = False

        ' Resets the highlight colours before the checks, so only fields that fail in this run
        ' stay marked.
        SetAllControlBackColor(Color.White)

        ' ■属性チェック
        '必須チェック
        UIDataValidator.CheckRequire(ied_Snengetsu)
        UIDataValidator.CheckRequire(ied_Enengetsu)
        UIDataValidator.CheckRequire(icmb_HokensyaNo)

        '範囲チェック(適用開始年月)
        UIDataValidator.CheckStartRange(ied_Snengetsu, "20150401")

        '日付大小チェッククラス
        UIDataValidator.CheckRange(ied_Snengetsu, ied_Enengetsu)

        Dim ssNengetsuText As String = DateUtil.ToDominicalDate(Me.ied_Snengetsu.Text, True)
        Dim eeNengetsuText As String = DateUtil.ToDominicalDate(Me.ied_Enengetsu.Text, False)

        ' ■相関チェック
        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = spr_JusyochiList_Sheet1.Models.Data
        ' In update mode this is the row being edited, which is skipped below so the entry is not
        ' checked against its own old value.
        Dim selectedRowIndex As Integer = spr_JusyochiList_Sheet1.ActiveRowIndex

        Dim i As Integer
        For i = 0 To dataModel.RowCount - 1

            '修正の場合、選択されている行のデータとの相関チェックは行いません。
            If editting And (i = selectedRowIndex) Then Continue For

            ' Columns 0 to 2 hold the display start month, end month and insurer code written by
            ' SetUserJusyochiInfo.
            Dim ssNengetsu As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 0).ToString(), True)
            Dim eeNengetsu As String = DateUtil.ToDominicalDate(dataModel.GetValue(i, 1).ToString(), False)
            Dim hokensyaCD As String = dataModel.GetValue(i, 2).ToString()

            ' 同一保険者の場合には期間重複確認
            If Me.icmb_HokensyaNo.Text.Substring(0, 6).Equals(hokensyaCD) Then
                ' Same insurer: the overlap check is left to the validator, with message code
                ' N167.
                UIDataValidator.CheckOverlappingHokenNo(Me.ied_Snengetsu, Me.ied_Enengetsu, ssNengetsu, eeNengetsu, "N167")
            Else

                '別保険者の場合には期間重複確認
                If ssNengetsuText.CompareTo(ssNengetsu) >= 0 And ssNengetsuText.CompareTo(eeNengetsu) <= 0 _
                    OrElse eeNengetsuText.CompareTo(ssNengetsu) >= 0 And eeNengetsuText.CompareTo(eeNengetsu) <= 0 _
                    OrElse ssNengetsuText.CompareTo(ssNengetsu) <= 0 And eeNengetsuText.CompareTo(eeNengetsu) >= 0 _
                    Then

                    checkTargetIsLoop = True

                End If

            End If

        Next

        ' Only rows of other insurers can set this. A same-insurer overlap has to go through the
        ' validator call instead.
        Return checkTargetIsLoop

    End Function

    ''' <summary>
    ''' スプレッドにデータを更新して設定します
    ''' </summary>
    ''' <param name="user">ユーザーオブジェクト</param>
    ''' <remarks></remarks>
    Friend Sub SetUserJusyochiInfo(ByVal user As User)

        Me.currentUser = user

        ' The user's list is copied into a typed list so it can be sorted with LINQ. The user's
        ' own order is left unchanged.
        Dim itemList As System.Collections.IList = currentUser.GetUserJusyochiInfos()

        Dim list As New System.Collections.Generic.List(Of UserJusyochi)
        For Each item As Object In itemList
            list.Add(CType(item, UserJusyochi))
        Next

        ' Newest start first, then latest end, then insurer code ascending. The grid shows rows in
        ' this order, so row indexes do not match the user's list.
        Dim sortedItems As System.Collections.IList = (From jusyochi As UserJusyochi In list
                                Order By jusyochi.GetNinteiStart2Date Descending,
                                jusyochi.GetNinteiEnd2Date Descending,
                                jusyochi.GetSSHokensyaCD).ToList

        ' スプレッドの行数をセットします
        Dim spreadData As FarPoint.Win.Spread.Model.ISheetDataModel = spr_JusyochiList_Sheet1.Models.Data
        ' Setting the count to zero first drops all old rows before the new count is applied.
        spreadData.RowCount = 0
        spreadData.RowCount = sortedItems.Count

        Dim i As Integer
        ' itemList and sortedItems hold the same entries, so their counts are equal.
        For i = 0 To itemList.Count - 1
            Dim jusyochiInfo As UserJusyochi = CType(sortedItems.Item(i), UserJusyochi)

            spreadData.SetValue(i, 0, DateUtil.ToJapaneseMonth(jusyochiInfo.GetNinteiStart2Date()))
            spreadData.SetValue(i, 1, DateUtil.ToJapaneseMonth(jusyochiInfo.GetNinteiEnd2Date()))
            spreadData.SetValue(i, 2, jusyochiInfo.GetSSHokensyaCD())
            spreadData.SetValue(i, 3, jusyochiInfo.GetHokensyaName())
            ' The entry object itself goes in column 4 so that other methods can get it back from
            ' a row.
            spreadData.SetValue(i, 4, jusyochiInfo)
        Next

        ' Edit and delete are allowed only when there is a row. Row 0 becomes the default
        ' selection after every redraw.
        If spreadData.RowCount > 0 Then
            SelectUserJusyochiInfoRow(0)
            btn_Up6.Enabled = True
            btn_Delete6.Enabled = True
        Else
            btn_Up6.Enabled = False
            btn_Delete6.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' スプレッドの選択行のデータを入力エリアに設定します
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUserJusyochiInfoData()

        Dim activeRowIndex As Integer = spr_JusyochiList_Sheet1.ActiveRowIndex

        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = spr_JusyochiList_Sheet1.Models.Data

        ' Loads from the object in column 4, not from the display text, so the exact stored values
        ' fill the inputs.
        Dim userJusyochiInfo As UserJusyochi = CType(dataModel.GetValue(activeRowIndex, 4), UserJusyochi)
        '適用開始年月
        Me.ied_Snengetsu.Text = DateUtil.ToJapaneseMonth(userJusyochiInfo.GetNinteiStart2Date())
        '適用終了年月
        Me.ied_Enengetsu.Text = DateUtil.ToJapaneseMonth(userJusyochiInfo.GetNinteiEnd2Date())
        '保険者
        Dim hokensyaCd As String = userJusyochiInfo.GetSSHokensyaCD()

        ' 保険者番号プルダウン選択処理
        Dim i As Integer
        ' The combo item whose second subitem equals the code is selected. If none matches, the
        ' combo stays cleared from SetUpdateMode.
        For i = 0 To Me.icmb_HokensyaNo.Items.Count - 1
            If Me.icmb_HokensyaNo.Items(i).SubItems(1).Value.Equals(hokensyaCd) Then
                Me.icmb_HokensyaNo.SelectedIndex = i
                Exit For
            End If
        Next

        ' While editing, the start month is locked and only the end month and insurer can change.
        ied_Snengetsu.Enabled = False
        ied_Enengetsu.Enabled = True

    End Sub

    ''' <summary>
    ''' コントロールの入力文字列から登録すべきオブジェクトを生成します。
    ''' </summary>
    ''' <returns>住所地特例情報オブジェクト</returns>
    ''' <remarks></remarks>
    Private Function AssembleUserJusyochiInfo() As UserJusyochi

        ' Converts the displayed months to the form that UserJusyochi stores, the same form
        ' SelectUserJusyochiInfoRow compares against.
        Dim ssnengetsu As String = DateUtil.ToDominicalMonth(ied_Snengetsu.Text)
        Dim einengetsu As String = DateUtil.ToDominicalMonth(ied_Enengetsu.Text)

        ' SubItems(1) holds the plain insurer number added in SetHokensyaNoData.
        Dim hokensyaCD As String = CStr(Me.icmb_HokensyaNo.SelectedItem.SubItems(1).Value)
        ' Skips the 6-digit number and the colon, so "123456:Name" gives "Name".
        Dim hokensyaMei As String = Me.icmb_HokensyaNo.SelectedItem.Text.Substring(7)

        Dim userJusyochiInfo As New UserJusyochi(ssnengetsu, einengetsu)

        userJusyochiInfo.SetSSHokensyaCD(hokensyaCD)
        userJusyochiInfo.SetHokensyaName(hokensyaMei)

        Return userJusyochiInfo

    End Function

    ''' <summary>
    ''' 保険者プルダウンの設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetHokensyaNoData()

        ' 保険者一覧の取得
        Dim controller As New UserLedgerDataController
        ' Reloads the insurer list from the controller on each call and rebuilds the combo from
        ' scratch.
        Dim insurances As System.Collections.IList = controller.GetSingleInsurances()

        ' コンボリストボックスのクリア
        Me.icmb_HokensyaNo.Items.Clear()

        ' 保険者番号プルダウン設定処理
        Dim i As Integer
        For i = 0 To insurances.Count - 1

            Dim insurance As Insurance = CType(insurances.Item(i), Insurance)
            ' This "number:name" text is what CheckData and AssembleUserJusyochiInfo take apart by
            ' position.
            Dim hokensyaName As String = insurance.GetInsuranceNo + ":" + insurance.GetInsuranceName
            Dim index As Integer = Me.icmb_HokensyaNo.Items.Add(hokensyaName)

            ' The number is also stored as a subitem so it can be matched without parsing the
            ' text.
            Me.icmb_HokensyaNo.Items(index).SubItems.Add(CType(insurance.GetInsuranceNo, String))

        Next

        ' Leaves nothing selected, so the required check fails until the user picks an insurer.
        Me.icmb_HokensyaNo.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' 選択中の行のユーザー住所地情報を返します
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedUserJusyochiInfo() As UserJusyochi

        ' Reads the active row's column 4 object. The caller must make sure the active row is the
        ' intended one.
        Dim activeRowIndex As Integer = spr_JusyochiList_Sheet1.ActiveRowIndex
        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = spr_JusyochiList_Sheet1.Models.Data

        Dim selectedUserJusyochi As UserJusyochi = CType(dataModel.GetValue(activeRowIndex, 4), UserJusyochi)

        Return selectedUserJusyochi

    End Function

    ''' <summary>
    ''' スプレッドの指定された行を選択します
    ''' </summary>
    ''' <param name="rowIndex">選択する行のインデックス</param>
    ''' <remarks></remarks>
    Private Sub SelectUserJusyochiInfoRow(ByVal rowIndex As Integer)
        spr_JusyochiList_Sheet1.ClearSelection()
        spr_JusyochiList_Sheet1.ActiveRowIndex = rowIndex
        ' Selects all five columns, 0 to 4, of the single row.
        spr_JusyochiList_Sheet1.AddSelection(rowIndex, 0, 1, 5)
    End Sub

    ''' <summary>
    ''' デフォルトモードに入る処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetDefaultMode()
        ' Delete button state is not restored here; SetUserJusyochiInfo sets it from the row
        ' count.
        ClearData()
        Me.ied_Snengetsu.Enabled = True
        Me.ied_Enengetsu.Enabled = True
        SetAllControlBackColor(Color.White)
        editting = False
        spr_JusyochiList.TabStop = True
    End Sub

    ''' <summary>
    ''' 編集モードに入る処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateMode()
        ' Clears the inputs before the caller loads the selected row into them.
        ClearData()

        SetAllControlBackColor(Color.White)
        Me.ied_Snengetsu.Focus()
        ' Delete is blocked while editing, so the edited row cannot be removed in the middle of
        ' the edit.
        btn_Delete6.Enabled = False
        editting = True
        ' The grid leaves the tab order so keyboard navigation stays in the input area.
        spr_JusyochiList.TabStop = False
    End Sub

    ''' <summary>
    ''' 住所地特例情報リストのクリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ClearUserJusyochiInfoInfo()
        ' Empties only the inputs and the grid; currentUser and the button states are left
        ' unchanged.
        ClearData()
        Dim item As FarPoint.Win.Spread.Model.ISheetDataModel = spr_JusyochiList_Sheet1.Models.Data
        item.RowCount = 0
    End Sub

    ''' <summary>
    ''' 入力エリアをクリアします
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ClearData()

        Me.ied_Snengetsu.Value = Nothing
        Me.ied_Enengetsu.Value = Nothing
        Me.icmb_HokensyaNo.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' 入力コントロールの色を設定します
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetAllControlBackColor(ByVal color As Color)

        ied_Snengetsu.BackColor = color
        ied_Enengetsu.BackColor = color
        icmb_HokensyaNo.BackColor = color

    End Sub

    ''' <summary>
    ''' 入力画面の状態を確認しデータ変更中であることを返します
    ''' </summary>
    ''' <remarks></remarks>
    Friend Function IsEditting() As Boolean

        ' Returns False only when not in update mode and all three inputs are empty. Any typed
        ' value counts as unsaved change.
        If editting = False Then

            If Me.ied_Snengetsu.Value.Equals(Nothing) Then
                If Me.ied_Enengetsu.Value.Equals(Nothing) Then
                    If Me.icmb_HokensyaNo.Text.Equals(String.Empty) Then
                        Return False
                    End If
                End If
            End If

        End If

        Return True

    End Function

    Private Sub icmb_HokensyaNo_KeyDown(sender As Object, e As KeyEventArgs) Handles icmb_HokensyaNo.KeyDown

        ' Lets the Delete key clear the insurer choice, since the combo has no empty item.
        If e.KeyCode = Keys.Delete Then
            Me.icmb_HokensyaNo.SelectedIndex = -1
        End If

    End Sub
#End Region

#Region "Private Method"
    ''' <summary>
    ''' スプレッドの保持されているユーザー住所地情報オブジェクトから、特定の行を選択状態にします
    ''' </summary>
    ''' <param name="userJusyochiInfo">選択する行を特定するユーザー住所地情報オブジェクト</param>
    ''' <remarks></remarks>
    Private Sub SelectUserJusyochiInfoRow(ByVal userJusyochiInfo As UserJusyochi)
        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = spr_JusyochiList_Sheet1.Models.Data
        For i As Integer = 0 To dataModel.RowCount - 1
            Dim inputNengetsu As String = DateUtil.ToDominicalMonth(dataModel.GetValue(i, 0).ToString())
            If inputNengetsu.Equals(userJusyochiInfo.GetNinteiStart2Date()) Then
                SelectUserJusyochiInfoRow(i)
                Return
            End If
        Next
    End Sub
#End Region

#Region "Spreadクリックイベント"
    ''' <summary>
    ''' シート1 CellClickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_SyahukuList_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_JusyochiList.CellClick

        ' ヘッダーをクリックした時はフォーカスを次の項目へ移動
        If e.ColumnHeader = True Then
            ' A header click only moves focus to the register button.
            Me.ActiveControl = btn_Down6
            Exit Sub
        End If

        ' Leaving update mode by clicking another row asks for confirmation first, because the
        ' input would be lost.
        If editting = True Then

            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then

                ' デフォルトモードにする
                SetDefaultMode()

                ' currentUser was not changed during the edit, so the redraw gives the same order
                ' and e.Row still points to the clicked entry.
                SetUserJusyochiInfo(Me.currentUser)

                ' 選択行を設定する
                Dim rowCount As Integer = e.Row
                spr_JusyochiList_Sheet1.ClearSelection()
                spr_JusyochiList_Sheet1.ActiveRowIndex = rowCount
                spr_JusyochiList_Sheet1.AddSelection(rowCount, 0, 1, 5)

                ' A negative row index means no data row, so delete stays disabled.
                If rowCount >= 0 Then
                    btn_Delete6.Enabled = True
                Else
                    btn_Delete6.Enabled = False
                End If

            Else
                ' キャンセル
                e.Cancel = True
                ' Cancelling the click keeps the edited row active, and btn_Down6_Click replaces
                ' the entry through that row.
                Exit Sub
            End If

        Else

            ' A plain click outside update mode discards any input typed for a new entry.
            SetDefaultMode()

        End If

    End Sub

    ''' <summary>
    ''' シート1 CellDoubleClickイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_SyahukuList_DoubleClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_JusyochiList.CellDoubleClick

        ' A header double-click is handled the same way as a header click.
        If e.ColumnHeader = True Then
            Me.ActiveControl = btn_Down6
            Exit Sub
        End If

        ' Reuses the edit button logic, including its confirmation, to load the double-clicked row
        ' into the inputs.
        btn_Up6_Click(sender, e)

        ' ヘッダフォーカス外す
        e.Cancel = True

    End Sub

#End Region

End Class
End Namespace
