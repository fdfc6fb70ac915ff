' Lets a user's social welfare reduction records be added, edited and deleted: a grid lists the
' records and an input area holds start month, end month, claim insurer, reduction rate and
' remark. SetClaimInsuranceData fills the insurer combo box, and SetUserSocialWelfareReduction
' keeps the given User and rebuilds the grid from it. Register, modify and delete change that same
' User through its Add, Modify and Remove calls, then rebuild the grid and return to default mode.
' The editting flag separates new entry from edit mode. Grid column 5 holds each record object,
' and the edit and delete paths read the record back from that column.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserSyahukuInfoControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' True from SetUpdateMode until SetDefaultMode. It decides whether register modifies or adds,
    ''' whether confirmation dialogs appear, and whether CheckData runs the overlap check.
    ''' </summary>
    Private editting As Boolean = False

    '''<summary>保持している利用者オブジェクト</summary>
    Private currentUser As User
    '''<summary>新規開始年月表示デフォルト </summary>
    Private Const InitialSNengetsu As String = "平成__年__月"
    ''' <summary>
    ''' Placeholder text for the end month field. IsEditting compares both month fields against
    ''' these constants to tell an untouched form from one with input.
    ''' </summary>
    Private Const InitialENengetsu As String = "平成__年__月"
    '<summary>減額率表示デフォルト </summary>
    Private Const InitialKeigenritsu As Double = 0

#Region " コンストラクタ "

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

#End Region

#Region " コントロールイベント "
    ''' <summary>
    ''' 登録処理(登録)ボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Down5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down5.Click

        '登録処理 
        Try
            ' チェック処理
            CheckData()

            '入力情報からutoを構築する
            Dim userSyahuku As UserSocialWelfareReduction = AssembleUserSocialWelfareReduction()

            '保持している情報を更新する
            If editting = True Then
                '修正の場合
                If MessageBoxViewer.ShowDialog("C009") = System.Windows.Forms.DialogResult.Yes Then
                    ' If the user answers anything but Yes, the handler exits with edit mode and
                    ' all input kept, so nothing is saved and the grid is not rebuilt.
                    currentUser.ModifyUserSocialWelfareReduction(userSyahuku)
                Else
                    Exit Sub
                End If
            Else
                '新規の場合
                currentUser.AddUserSocialWelfareReduction(userSyahuku)
            End If
            '一覧情報を更新する
            SetUserSocialWelfareReduction(currentUser)
            '追加されたutoを選択する
            SelectUserSocialWelfareReductionRow(userSyahuku)
            ' デフォルトモードに戻す
            SetDefaultMode()
            ' Scrolls the grid so the active row, usually the record just saved, is in view.
            spr_SyahukuList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

        Catch ex As InvalidDataException
            ' Every validation failure arrives here. The message code is shown, and focus moves to
            ' the offending control when the exception names one.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Business.BusinessException
            ' Errors from the User's add or modify calls land here. The handler only reports them;
            ' mode and input stay as they were.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub
    
    ''' <summary>
    ''' 修正処理(修正)ボタンイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Up5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up5.Click
        '修正モードにする
        If editting = True Then
            ' Already editing, so the user confirms before the current input is replaced.
            ' Declining leaves the edit untouched.
            If MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                SetUpdateMode()
            Else
                Exit Sub
            End If
        Else
            '利用者情報一覧で行が選択されているという条件の元
            SetUpdateMode()
        End If
        ' Must run after SetUpdateMode, because SetUpdateMode calls ClearData, which would wipe
        ' the fields loaded here.
        SetUserSocialWelfareReductionData()
    End Sub

    '''<summary>
    '''行削除ボタンイベント
    '''</summary>
    Private Sub btn_Delete5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete5.Click
        ' Any answer other than Yes cancels the delete.
        If MessageBoxViewer.ShowDialog("C003") <> System.Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        '選択されているUtoを削除する
        Dim selectedIndex As Integer = spr_SyahukuList_Sheet1.ActiveRowIndex
        ' The record comes from column 5 of the active row, so this removes the object shown in
        ' that row.
        currentUser.RemoveUserSocialWelfareReduction(GetSelectedUserSocialWelfareReduction())
        '一覧を再表示する
        SetUserSocialWelfareReduction(currentUser)
        ' Resets the input area and leaves edit mode, so an edit that was in progress is dropped.
        SetDefaultMode()
    End Sub
#End Region

#Region " チェック系メソッド "

    ''' <summary>
    ''' 入力データをチェックする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckData()
        ' Resets the highlight colours first, so a control marked pink by an earlier failed check
        ' does not stay marked.
        SetAllControlBackColor(Color.White)

        ' Checks are ordered so the first failure wins. The register handler catches
        ' InvalidDataException, shows its code and focuses its control.
        UIDataValidator.CheckRequire(ied_SNengetsu)
        UIDataValidator.CheckRequire(ied_ENengetsu)
        UIDataValidator.CheckRequire(icmb_HokensyaNo)

        '共通チェック
        UIDataValidator.CheckStartRange(ied_SNengetsu, "20051001")
        ' Both months are checked against the same fixed lower bound, given as a yyyyMMdd string.
        UIDataValidator.CheckStartRange(ied_ENengetsu, "20051001")

        ' Compares the start and end month fields with each other.
        UIDataValidator.CheckRange(ied_SNengetsu, ied_ENengetsu)

        ' Zero, the cleared default, is rejected here, so a rate must always be entered before
        ' saving.
        If CSng(inm_Keigenritsu.Value) <= 0 Then
            inm_Keigenritsu.BackColor = Color.Pink
            Throw New InvalidDataException("W020", inm_Keigenritsu) '数字を入力してください
        Else
            inm_Keigenritsu.BackColor = Color.White
        End If
        ' Runs only for new entries. In edit mode the record being edited is still in the grid, so
        ' edits are not compared against it or any other row.
        If editting = False Then
            '新規登録の場合は重複チェックをする
            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_SyahukuList_Sheet1.Models.Data
            Dim endMonth As String
            Dim startMonth As String
            ' Compares the new period with every listed row, converting each row's displayed month
            ' text back to a date. An empty grid skips the loop.
            For rowIndex As Integer = 0 To model.RowCount - 1
                '開始年月を得る
                startMonth = DateUtil.ToDominicalDate(model.GetValue(rowIndex, 0).ToString(), True)
                '終了年月を得る
                endMonth = DateUtil.ToDominicalDate(model.GetValue(rowIndex, 1).ToString(), False)
                UIDataValidator.CheckOverlapping(ied_SNengetsu, ied_ENengetsu, startMonth, endMonth, "W014")
            Next
        End If

    End Sub
#End Region

#Region " データ設定系メソッド "
    ''' <summary>
    ''' 利用者オブジェクトの情報を設定する
    ''' </summary>
    ''' <param name="user"></param>
    ''' <remarks></remarks>
    Friend Sub SetUserSocialWelfareReduction(ByVal user As User)
        ' Keeps the User so later register, modify and delete calls change this same object.
        currentUser = user
        Dim syahukuInfoList As IList = currentUser.GetUserSocialWelfareReductions()
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_SyahukuList_Sheet1.Models.Data
        Dim info As UserSocialWelfareReduction
        ' Setting the count to zero first drops all old rows and values before the grid is sized
        ' to the new list.
        model.RowCount = 0
        model.RowCount = syahukuInfoList.Count
        ' Columns: 0 start month, 1 end month, 2 insurer number, 3 rate, 4 remark, 5 the record
        ' object.
        For i As Integer = 0 To syahukuInfoList.Count - 1
            info = CType(syahukuInfoList(i), UserSocialWelfareReduction)

            '■リストに表示する項目を設定する
            '適用開始年月
            model.SetValue(i, 0, DateUtil.ToJapaneseMonth(info.GetStartMonth()))
            '適用終了年月
            model.SetValue(i, 1, DateUtil.ToJapaneseMonth(info.GetEndMonth()))
            '請求先保険者番号
            model.SetValue(i, 2, info.GetClaimInsuranceNo().Substring(2, 6))
            '減額率
            model.SetValue(i, 3, Format(info.GetReductionRate / 1000, "##0.0%"))
            '備考
            model.SetValue(i, 4, info.GetReferenceColumn())


            'オブジェクト
            model.SetValue(i, 5, info)

        Next

        ' Loading a non-empty list always activates row 0. Modify and delete are disabled when
        ' there are no rows.
        If model.RowCount > 0 Then
            SelectUserSocialWelfareReductionRow(0)
            btn_Up5.Enabled = True
            btn_Delete5.Enabled = True
        Else
            btn_Up5.Enabled = False
            btn_Delete5.Enabled = False
        End If
    End Sub

    '''<summary>
    '''一覧で選択されている行レコードからデータをセットする
    '''</summary>
    Private Sub SetUserSocialWelfareReductionData()
        ' Reads the active row, so a row must be selected. The modify button is only enabled when
        ' the grid has rows.
        Dim rowIndex As Integer = spr_SyahukuList_Sheet1.ActiveRowIndex
        Dim Model As FarPoint.Win.Spread.Model.ISheetDataModel = _
            spr_SyahukuList_Sheet1.Models.Data
        Dim usersyahukuInfo As UserSocialWelfareReduction = GetSelectedUserSocialWelfareReduction()


        '適用開始年月
        ied_SNengetsu.Text = Model.GetValue(rowIndex, 0).ToString()
        '適用終了年月
        ied_ENengetsu.Text = Model.GetValue(rowIndex, 1).ToString()
        '減額率
        inm_Keigenritsu.Value = usersyahukuInfo.GetReductionRate / 10
        '備考
        imsk_Bikou.Text = usersyahukuInfo.GetReferenceColumn

        '請求先保険者番号
        Dim sirekaku As UserSocialWelfareReduction = _
            CType(Model.GetValue(rowIndex, 5), UserSocialWelfareReduction)
        ' Selects the combo item whose hidden sub-item equals the stored claim number. If none
        ' matches, the selection stays at -1, where ClearData left it.
        Dim ClaimInsuranceNo As String = sirekaku.GetClaimInsuranceNo
        Dim cnt As Integer
        For cnt = 0 To icmb_HokensyaNo.Items.Count - 1
            If ClaimInsuranceNo.Equals(icmb_HokensyaNo.Items(cnt).SubItems.Item(1).Value) Then
                icmb_HokensyaNo.SelectedIndex = cnt
                Exit For
            End If
        Next


        ' The start month is never editable in edit mode. The end month can be edited only on row
        ' 0.
        If rowIndex.ToString.Equals("0") Then
            ied_SNengetsu.Enabled = False
            ied_ENengetsu.Enabled = True
        Else
            ied_SNengetsu.Enabled = False
            ied_ENengetsu.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' コントロール情報を元にUserSocialWelfareReductionオブジェクトを生成する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleUserSocialWelfareReduction() As UserSocialWelfareReduction

        ' Converts the displayed month text to the stored form used by the grid lookup in
        ' SelectUserSocialWelfareReductionRow.
        Dim StartMonth As String = DateUtil.ToDominicalMonth(ied_SNengetsu.Text)
        Dim EndMonth As String = DateUtil.ToDominicalMonth(ied_ENengetsu.Text)

        Dim user As New UserSocialWelfareReduction(StartMonth, EndMonth)

        user.SetStartMonth(DateUtil.ToDominicalMonth(ied_SNengetsu.Text))
        user.SetEndMonth(DateUtil.ToDominicalMonth(ied_ENengetsu.Text))


        ' Sub-item 1 holds "00" plus the insurer number. CheckData's required check on the combo
        ' comes first, so an item is selected here.
        user.SetClaimInsuranceNo(icmb_HokensyaNo.SelectedItem.SubItems(1).Value)  '例 "00158" 
        ' Stores the percentage as an integer in tenths. Example: 2.5 times 10 gives 25.
        user.SetReductionRate(CInt(CSng(inm_Keigenritsu.Value) * 10)) '例 20% × 10
        user.SetReferenceColumn(imsk_Bikou.Text)

        Return user
    End Function

    '''<summary>
    '''請求先保険者リストに値をセットする
    '''</summary>
    Friend Sub SetClaimInsuranceData()
        Dim dcontroller As UserLedgerDataController = _
                        New UserLedgerDataController()

        ' Clearing first means repeated calls replace the list instead of adding to it.
        Dim RecentinsurancesList As IList = dcontroller.GetRecentInsurances()

        icmb_HokensyaNo.Items.Clear()
        Dim i As Integer
        For i = 0 To RecentinsurancesList.Count - 1
            Dim targetOption As Insurance = CType(RecentinsurancesList(i), Insurance)
            ' The visible text is number:name. The value used for matching and saving goes into
            ' sub-item 1 with a "00" prefix, the form the other methods compare against.
            Dim str As String = targetOption.GetInsuranceNo() + ":" + targetOption.GetInsuranceName()
            Dim dd As Integer
            dd = icmb_HokensyaNo.Items.Add(str)
            icmb_HokensyaNo.Items(dd).SubItems.Add("00" & targetOption.GetInsuranceNo())
        Next
        '選択を解除する
        icmb_HokensyaNo.SelectedIndex = -1
    End Sub
#End Region

#Region " データ取得系メソッド "

    ''' <summary>
    ''' Reads the record object kept in column 5 of the active row.
    ''' </summary>
    Private Function GetSelectedUserSocialWelfareReduction() As UserSocialWelfareReduction
        Dim Model As FarPoint.Win.Spread.Model.ISheetDataModel = _
                spr_SyahukuList_Sheet1.Models.Data
        Dim rowIndex As Integer = spr_SyahukuList_Sheet1.ActiveRowIndex
        Return CType(Model.GetValue(rowIndex, 5), UserSocialWelfareReduction)
    End Function

#End Region

#Region " データ選択 "
    ''' <summary>
    ''' Makes the given row the only selection. Delete is enabled only when the first row is
    ''' selected.
    ''' </summary>
    Private Sub SelectUserSocialWelfareReductionRow(ByVal rowIndex As Integer)
        spr_SyahukuList_Sheet1.ClearSelection()
        spr_SyahukuList_Sheet1.ActiveRowIndex = rowIndex


        spr_SyahukuList_Sheet1.AddSelection(rowIndex, 0, 1, 5)

        If rowIndex <= 0 Then
            btn_Delete5.Enabled = True
        Else
            btn_Delete5.Enabled = False
        End If

    End Sub

#End Region

#Region " モード切替 "
    ''' <summary>
    ''' デフォルトモードにする
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetDefaultMode()
        ' Clears the input fields, unlocks both month fields that edit mode locked, and ends edit
        ' mode.
        ClearData()

        '選択開始日、終了日を使用可能にする
        ied_SNengetsu.Enabled = True
        ied_ENengetsu.Enabled = True
        SetAllControlBackColor(Color.White)
        editting = False
        spr_SyahukuList.TabStop = True


    End Sub

    ''' <summary>
    ''' 修正モードにする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetUpdateMode()
        ClearData()
        SetAllControlBackColor(Color.White)

        ied_SNengetsu.Focus()
        btn_Delete5.Enabled = False
        editting = True
        ' Keeps Tab from moving focus into the grid while editing.
        spr_SyahukuList.TabStop = False
    End Sub
#End Region

#Region " クリア処理 "
    ''' <summary>
    ''' Clears both the input area and every grid row. The kept User is not changed.
    ''' </summary>
    Friend Sub ClearUserSocialWelfareReductionInfo()

        ClearData()

        Dim Model As FarPoint.Win.Spread.Model.ISheetDataModel = _
            spr_SyahukuList_Sheet1.Models.Data

        Model.RowCount = 0
    End Sub
    Friend Sub ClearData()
        ied_SNengetsu.Text = InitialSNengetsu
        ied_ENengetsu.Text = InitialENengetsu

        inm_Keigenritsu.Value = InitialKeigenritsu
        imsk_Bikou.Text = String.Empty
        icmb_HokensyaNo.SelectedIndex = -1

    End Sub
#End Region

#Region " その他 "

    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)

        ied_SNengetsu.BackColor = color
        ied_ENengetsu.BackColor = color
        icmb_HokensyaNo.BackColor = color
        inm_Keigenritsu.BackColor = color
        imsk_Bikou.BackColor = color

    End Sub
    ''' <summary>
    ''' Returns False only outside edit mode with every field still at its default. Any typed input
    ''' or edit mode returns True.
    ''' </summary>
    Friend Function IsEditting() As Boolean

        If editting = False AndAlso _
            ied_SNengetsu.Text.Equals(InitialSNengetsu) AndAlso _
            ied_ENengetsu.Text.Equals(InitialENengetsu) AndAlso _
            icmb_HokensyaNo.Text.Equals(String.Empty) AndAlso _
            CDbl(inm_Keigenritsu.Value) = InitialKeigenritsu AndAlso _
            imsk_Bikou.Text.Equals(String.Empty) Then
            Return False
        Else

            Return True
        End If

    End Function
    ''' <summary>
    ''' The Delete key clears the insurer choice, the only way to empty the combo by keyboard.
    ''' </summary>
    Private Sub icmb_HokensyaNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_HokensyaNo.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_HokensyaNo.SelectedIndex = -1
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Finds the first row whose start month, converted back from display text, equals the
    ''' record's. If none matches, the current selection stays.
    ''' </summary>
    Private Sub SelectUserSocialWelfareReductionRow(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_SyahukuList_Sheet1.Models.Data

        Dim targetMonth As String
        For i As Integer = 0 To model.RowCount - 1
            '開始年月を得る
            targetMonth = DateUtil.ToDominicalMonth(model.GetValue(i, 0).ToString())
            If targetMonth.Equals(userSocialWelfareReduction.GetStartMonth()) Then
                SelectUserSocialWelfareReductionRow(i)
                Exit For
            End If
        Next
    End Sub

    Public Sub spr_SyahukuList_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_SyahukuList.SelectionChanged

        ' Nothing to control in an empty grid.
        If spr_SyahukuList_Sheet1.RowCount <= 0 Then
            Exit Sub 'データが無い所は修正不可
        End If
        '変更された行を取得
        Dim selectedRowIdx As Integer = e.Range.Row
        ' Same rule as row selection: delete is enabled only for the first row.
        If selectedRowIdx <= 0 Then
            btn_Delete5.Enabled = True            '削除ボタンを制御
        Else
            btn_Delete5.Enabled = False
        End If

    End Sub

    Private Sub spr_SyahukuList_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_SyahukuList.CellClick
        ' A header click only moves focus to the register button.
        If e.ColumnHeader = True Then
            Me.ActiveControl = btn_Down5
        Else
            If editting = True Then
                ' Leaving edit mode by clicking needs confirmation. Yes discards the edit and
                ' rebuilds the grid, which selects row 0, so the clicked row is selected again
                ' afterwards.
                If MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then
                    SetDefaultMode()
                    SetUserSocialWelfareReduction(currentUser)
                    Dim selectedRowIdx As Integer = e.Row

                    spr_SyahukuList_Sheet1.ClearSelection()
                    spr_SyahukuList_Sheet1.ActiveRowIndex = selectedRowIdx

                    spr_SyahukuList_Sheet1.AddSelection(selectedRowIdx, 0, 1, 6)
                    If selectedRowIdx <= 0 Then
                        btn_Delete5.Enabled = True            '削除ボタンを制御
                    Else
                        btn_Delete5.Enabled = False
                    End If
                Else
                    ' Declining cancels the click, so selection and edit input stay as they were.
                    e.Cancel = True
                    Exit Sub
                End If
            Else
                ' Outside edit mode any cell click clears the input area, which discards unsaved
                ' new-entry input without asking.
                SetDefaultMode()
            End If
        End If
    End Sub

    Private Sub spr_SyahukuList_DoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_SyahukuList.CellDoubleClick
        If e.ColumnHeader = True Then
            Me.ActiveControl = btn_Down5
        Else
            ' A double-click acts like the modify button on the clicked row, then cancels the
            ' grid's own double-click handling.
            btn_Up5_Click(sender, e)
            e.Cancel = True
        End If
    End Sub
End Class
End Namespace
