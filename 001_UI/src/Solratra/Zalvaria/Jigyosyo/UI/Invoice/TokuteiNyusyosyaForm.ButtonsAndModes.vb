' Drives a detail-entry form through its buttons and grid clicks, keeping a list of detail objects
' and their totals in StyleInvoice in step with two grids and the summary boxes. Add, delete,
' auto-create and amount correction each change StyleInvoice, then call ShowList to rebuild the
' grid and SetTotal with the result of CalcImprisonedPerson to refill the totals. Column 13 of
' each spr_TNIchiran row holds its SpecificImprisonedPersonDetail object. inm_HiyoTnk.Enabled
' serves as the "entry panel open" flag: SetInsertMode sets it and SetReferenceMode clears it. The
' selfFtn array holds personal-burden overrides that SetTotal prefers over the calculated sums,
' and saveList with saveTotal is the snapshot that the close button restores.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.Util
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports System.Linq

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    ''' <summary>
    ''' Formクラス：特定入所者
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class TokuteiNyusyosyaForm
        Inherits System.Windows.Forms.Form

        ' 設定情報

        ' 画面状態

        ' 修正用List

        'Total

        ' 自己負担額LableのValue

        '決定ボタンクリック時の処理
#Region "btn_Kakutei_Click 【内容】決定ボタンクリック時の処理"
        '--------------------------------------------------------------------------------------------------
        ' 【機能】決定ボタンクリック時の処理
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
            ' Both catches keep the form open: an InvalidDataException shows its code and
            ' parameters and focuses its control if it has one, and a BusinessException shows a
            ' warning dialog.
            Try
                'INデータに画面のデータをセットし、計算を実行する
                Dim sip As SpecificImprisonedPerson
                Dim sipChk As SpecificImprisonedPerson

                ' An enabled entry field means unsaved input is open. After C016, Yes goes on with
                ' SetEditControl and re-enables correction and row delete, and No leaves the form
                ' without writing anything.
                If inm_HiyoTnk.Enabled Then '登録・修正モード時
                    If MessageBoxViewer.ShowDialog("C016") = DialogResult.Yes Then
                        ' 【自動迭代用】-----------開始------------
                        SetEditControl()
                        ' 【自動迭代用】-----------終了------------
                        btn_KingakuHosei.Enabled = True
                        btn_RowDelete.Enabled = True
                    Else
                        Exit Sub
                    End If
                End If

                ' With no detail rows, the form closes without any totals being written back to
                ' StyleInvoice.
                If spr_TNIchiran_Sheet1.RowCount = 0 Then
                    Me.Close()
                    Exit Sub
                End If

                ' The three personal-burden total boxes are set back to white before the checks
                ' below run on them again.
                inm_GokeiHnninFtnGk1.BackColor = Color.White
                inm_GokeiHnninFtnGk2.BackColor = Color.White
                inm_GokeiHnninFtnGk3.BackColor = Color.White

                ' Each public-expense claim total is checked against the personal-burden total in
                ' the same slot (1 to 3), and the user-burden total is checked with
                ' GcNumberValidator1.
                InvoiceDataValidator.CheckSubtraction(inm_GokeiHobetsu1, inm_GokeiHnninFtnGk1)
                InvoiceDataValidator.CheckSubtraction(inm_GokeiHobetsu2, inm_GokeiHnninFtnGk2)
                InvoiceDataValidator.CheckSubtraction(inm_GokeiHobetsu3, inm_GokeiHnninFtnGk3)
                InvoiceDataValidator.Checkdigits(inm_RiyosyaFtn, GcNumberValidator1)

                Me.StyleInvoice.CheckImprisonedPersonDetail()


                'sipにはあくまでも、thisフォームがもっている特定入所者加算明細のコレクションを
                'もったインスタンスを取得するためだけの処理
                sipChk = StyleInvoice.GetImprisonedPerson()

                ' Every grid row is checked in order, and the first failing row throws, so the
                ' rows after it are not checked.
                For intCnt As Integer = 0 To Me.spr_TNIchiran_Sheet1.RowCount - 1

                    ' 「利用者数」または「目盛数」が存在しません。
                    If CType(Me.spr_TNIchiran_Sheet1.Cells(intCnt, 13).Value, SpecificImprisonedPersonDetail).GetAmountCost = 0 Then

                        ' A detail with a zero cost amount is rejected with N113.
                        Throw New InvalidDataException("N113")
                    End If

                    ' 「保険請求額」または「公費加重算定額」のいずれかが未入力です。
                    If CType(Me.spr_TNIchiran_Sheet1.Cells(intCnt, 13).Value, SpecificImprisonedPersonDetail).GetInsuranceAmountClaimed = 0 _
                        AndAlso (CType(Me.spr_TNIchiran_Sheet1.Cells(intCnt, 13).Value, SpecificImprisonedPersonDetail).GetPublicExpenseWeightedAmount(1) = 0 _
                        And CType(Me.spr_TNIchiran_Sheet1.Cells(intCnt, 13).Value, SpecificImprisonedPersonDetail).GetPublicExpenseWeightedAmount(2) = 0 _
                        And CType(Me.spr_TNIchiran_Sheet1.Cells(intCnt, 13).Value, SpecificImprisonedPersonDetail).GetPublicExpenseWeightedAmount(3) = 0) Then

                        ' N114 needs all four amounts to be zero. An insurance claim of 0 with
                        ' 0/0/0 public-expense weighted amounts fails, but an insurance claim of 0
                        ' with slot 2 at 500 passes.
                        Throw New InvalidDataException("N114")
                    End If

                Next

                ' The object is fetched again after validation, and the on-screen totals are
                ' written into it slot by slot. GetValueOrDefault turns an empty burden box into
                ' 0.
                sip = StyleInvoice.GetImprisonedPerson
                sip.SetPublicExpenseAmountClaimed(inm_GokeiHobetsu1.Value, 1)
                sip.SetPublicExpenseAmountClaimed(inm_GokeiHobetsu2.Value, 2)
                sip.SetPublicExpenseAmountClaimed(inm_GokeiHobetsu3.Value, 3)
                sip.SetPersonLoadMonthlySum(inm_GokeiHnninFtnGk1.Value.GetValueOrDefault(), 1)
                sip.SetPersonLoadMonthlySum(inm_GokeiHnninFtnGk2.Value.GetValueOrDefault(), 2)
                sip.SetPersonLoadMonthlySum(inm_GokeiHnninFtnGk3.Value.GetValueOrDefault(), 3)
                'EDITに戻す
                Me.StyleInvoice.SetImprisonedPerson(sip)
                ' The form closes only after SetImprisonedPerson has stored the edited totals.
                Me.Close()
            Catch ex As InvalidDataException
                ' Unlike the auto-create handler, this passes the exception's parameters along
                ' with its message code.
                MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl.Focus()
                End If
            Catch ex As BusinessException
                '①想定されているエラーのためエラー画面への遷移は行わず、警告を表す
                'メッセージを表示し、処理を終了する。

                MessageBoxViewer.ShowWarningDialog(ex)
            End Try
        End Sub

#End Region


        ' 閉じるを押下時の処理
#Region "btn_Back_Click 【内容】閉じるを押下時の処理"
        '--------------------------------------------------------------------------------------------------
        ' 【機能】閉じるを押下時の処理
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
            ' Closing discards the session's changes by rebuilding StyleInvoice from the snapshot
            ' taken earlier.
            Dim sip As SpecificImprisonedPersonDetail
            If inm_HiyoTnk.Enabled Then
                ' While entry input is open, C002 asks for confirmation first, and No keeps the
                ' form open with nothing changed.
                If MessageBoxViewer.ShowDialog("C002") = DialogResult.No Then
                    Return
                End If
            End If
            ' Details are always cleared. If saveList is empty, nothing is re-added and saveTotal
            ' is not restored, so the list stays empty.
            Me.StyleInvoice.RemoveAllImprisonedPerson()

            If saveList.Count > 0 Then
                For Each sip In saveList
                    Me.StyleInvoice.AddImprisonedPersonDetail(sip)
                Next

                ' The snapshot's totals are restored after its details have been re-added.
                Me.StyleInvoice.SetImprisonedPerson(saveTotal)
            End If

            Me.Close()

        End Sub

#End Region

        ' サジェストボタンを押下時の処理
#Region "btn_AutoCreate_Click 【内容】サジェストボタンを押下時の処理"
        '--------------------------------------------------------------------------------------------------
        ' 【機能】サジェストボタンを押下時の処理
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub btn_AutoCreate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AutoCreate.Click
            ' Auto-create replaces every current detail with generated ones and resets any manual
            ' burden overrides.
            Try
                Dim sip As SpecificImprisonedPerson

                ' A box that holds a value is reset to 0, and an empty box stays empty.
                If Me.inm_GokeiHnninFtnGk1.Value.Equals(Nothing) = False Then
                    Me.inm_GokeiHnninFtnGk1.Value = 0
                End If

                If Me.inm_GokeiHnninFtnGk2.Value.Equals(Nothing) = False Then
                    Me.inm_GokeiHnninFtnGk2.Value = 0
                End If

                If Me.inm_GokeiHnninFtnGk3.Value.Equals(Nothing) = False Then
                    Me.inm_GokeiHnninFtnGk3.Value = 0
                End If
                ' Zeroing all three overrides makes SetTotal take the burden sums from the
                ' calculated object instead of the old manual values.
                selfFtn(0) = 0
                selfFtn(1) = 0
                selfFtn(2) = 0


                ' Existing details are removed first, so generated rows are not added on top of
                ' old ones.
                Me.StyleInvoice.RemoveAllImprisonedPerson()

                '自動生成ロジック実行
                Me.StyleInvoice.CreateImprisonedPersonDetail()

                ' ShowList must run before SetTotalControl, because SetTotalControl enables the
                ' burden boxes based on the grid's RowCount.
                SetInitControl()

                'Spread頭からデータを取得し、IlistをSpreadに設定するし、
                ShowList()
                SetTotalControl()
                SetControl()
                'sip取得
                If Me.StyleInvoice.GetImprisonedPersonDetailList().Count > 0 Then
                    sip = StyleInvoice.CalcImprisonedPerson()
                    SetTotal(sip)
                    Me.spr_TNIchiran_Sheet1.AddSelection(0, 0, 1, 1)
                    btn_Up.Enabled = True
                    btn_KingakuHosei.Enabled = True
                    btn_RowDelete.Enabled = True
                End If
                ''取得できた場合、Totalを設定し、
                ''[参照モードへ] 

                If Me.spr_TNIchiran_Sheet1.RowCount = 0 Then
                    SetInitControl()
                    Me.inm_HiyoGaku.Value = 0
                    Me.inm_HokenSeikyuGaku.Value = 0
                    Me.inm_RiyosyaFtn.Value = 0
                    Throw New InvalidDataException("N119")
                End If

                '取得できない場合、エラーメッセージ「選択できる加算がありません。」
            Catch ex As InvalidDataException
                ' Only the message code is shown here, not the exception's parameters.
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl.Focus()
                End If
            Catch ex As BusinessException

                '①想定されているエラーのためエラー画面への遷移は行わず、警告を表す
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub

#End Region

        ' 行削除ボタンを押下時の処理
#Region "btn_RowDelete_Click 【内容】行削除ボタンを押下時の処理"
        '--------------------------------------------------------------------------------------------------
        ' 【機能】行削除ボタンを押下時の処理
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub btn_RowDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RowDelete.Click
            ' After C003, No leaves the list and the grid unchanged.
            If MessageBoxViewer.ShowDialog("C003") = DialogResult.No Then
                Return
            End If
            ' The detail object stored in column 13 of the active row is removed from
            ' StyleInvoice, and ShowList then rebuilds the grid from what remains.
            Me.StyleInvoice.RemoveImprisonedPersonDetail(CType(Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 13).Value, SpecificImprisonedPersonDetail))
            ShowList()
            '削除後に矢印ボタンの制御を行う
            If Me.spr_TNIchiran_Sheet1.RowCount > 0 Then
                ' Selection moves to the first row after a deletion, not to a row next to the
                ' deleted one.
                Me.spr_TNIchiran_Sheet1.AddSelection(0, 0, 1, 1)
            Else
                ' With no rows left, only auto-create stays available among the list buttons.
                btn_RowDelete.Enabled = False
                btn_Up.Enabled = False
                btn_KingakuHosei.Enabled = False
                btn_AutoCreate.Enabled = True
            End If

            ' Totals are recalculated before SetTotalControl reads the new RowCount to decide
            ' which burden boxes stay enabled.
            SetTotal(StyleInvoice.CalcImprisonedPerson())
            SetTotalControl()

            'fix bug 4909
            tab_LeftSelected(1)

            ' On an empty grid, the burden boxes and overrides are zeroed after SetTotal, because
            ' SetTotal would otherwise have shown any non-zero overrides left from before.
            If Me.spr_TNIchiran_Sheet1.RowCount = 0 Then
                Me.inm_GokeiHnninFtnGk1.Value = 0
                Me.inm_GokeiHnninFtnGk2.Value = 0
                Me.inm_GokeiHnninFtnGk3.Value = 0
                selfFtn(0) = 0
                selfFtn(1) = 0
                selfFtn(2) = 0
                SetControl()
            End If
        End Sub

#End Region

        ' 金額補正ボタンをクリックされた時
#Region "btn_KingakuHosei_Click 【内容】金額補正ボタンをクリックされた時"
        '--------------------------------------------------------------------------------------------------
        ' 【機能】金額補正ボタンをクリックされた時
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub btn_KingakuHosei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KingakuHosei.Click
            ' The correction dialog gets a 1-based row number (ActiveRowIndex + 1). The 0-based
            ' index is kept because ShowList rebuilds the grid, and that row is reselected
            ' afterwards.
            Dim f As New KingakuHosei
            Dim currentIndex As Integer = Me.spr_TNIchiran_Sheet1.ActiveRowIndex
            f.ShowDialog(Me, StyleInvoice, Me.spr_TNIchiran_Sheet1.ActiveRowIndex + 1)


            Me.ShowList()
            SetTotal(StyleInvoice.CalcImprisonedPerson())

            ' This restores the selection on the same row index that was active before the dialog
            ' opened.
            Me.SelectTNRowIndex(currentIndex)
        End Sub

#End Region

        ' 特定入所者一覧ボックスの行クリック時
#Region "spr_TNIchiran_CellClick【内容】特定入所者一覧ボックスの行クリック時"
        '--------------------------------------------------------------------------------------------------
        ' 【機能】特定入所者一覧ボックスの行クリック時
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub spr_TNIchiran_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_TNIchiran.CellClick
            '列ヘッダ以外の時のみ表示を行う。
            If e.ColumnHeader Then
                ' Clicks on column headers are ignored.
                Return
            End If

            ' With entry input open, C002 asks whether to discard it. No cancels the click, so the
            ' selection does not move.
            If inm_HiyoTnk.Enabled Then
                If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                    ' 【自動迭代用】-----------開始------------
                    SetEditControl()
                    ' 【自動迭代用】-----------終了------------
                    btn_KingakuHosei.Enabled = True
                    btn_RowDelete.Enabled = True
                    btn_Down.Enabled = False

                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            'EDITがクリア済みなので参照に遷移
            Me.spr_TNIchiran_Sheet1.ClearSelection()
            ' The clicked row becomes active, and the range from column 0 across 12 columns is
            ' highlighted.
            Me.spr_TNIchiran_Sheet1.ActiveRowIndex = e.Row
            Me.spr_TNIchiran_Sheet1.AddSelection(e.Row, 0, 1, 12)
        End Sub

#End Region

        '特定サービス一覧ボックスの行クリック時
#Region "spr_ServiceList_CellClick【内容】特定サービス一覧ボックスの行クリック時"
        ''' <summary>
        ''' Same flow as the detail-list click but for the service list, except that correction and
        ''' row delete are re-enabled only when the detail grid has rows.
        ''' </summary>
        Private Sub spr_ServiceList_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_ServiceList.CellClick
            '列ヘッダ以外の時のみ表示を行う。
            If e.ColumnHeader Then
                Return
            End If

            If inm_HiyoTnk.Enabled Then
                If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                    '処理の身替え
                    SetEditControl()

                    '補正ボタン
                    If Me.spr_TNIchiran_Sheet1.RowCount > 0 Then
                        btn_KingakuHosei.Enabled = True
                        btn_RowDelete.Enabled = True
                    Else
                        btn_KingakuHosei.Enabled = False
                        btn_RowDelete.Enabled = False
                    End If
                    btn_Down.Enabled = False

                Else
                    e.Cancel = True
                    Exit Sub
                End If
            End If

            'EDITがクリア済みなので参照に遷移
            Me.spr_ServiceList_Sheet1.ClearSelection()
            Me.spr_ServiceList_Sheet1.ActiveRowIndex = e.Row
            Me.spr_ServiceList_Sheet1.AddSelection(e.Row, 0, 1, 12)

        End Sub
#End Region

        'サービス内容一覧の指定行の選択を行う(はじめて定義するEventでのみ使用可能
#Region "SelectTNRow【内容】サービス内容一覧の指定行の選択を行う"
        ''' <summary>
        ''' Despite its name, this acts on spr_ServiceList_Sheet1 and selects the clicked row across
        ''' 12 columns.
        ''' </summary>
        Private Sub SelectTNRow(ByVal e As FarPoint.Win.Spread.CellClickEventArgs)
            'EDITがクリア済みなので参照に遷移
            Me.spr_ServiceList_Sheet1.ClearSelection()
            Me.spr_ServiceList_Sheet1.ActiveRowIndex = e.Row
            Me.spr_ServiceList_Sheet1.AddSelection(e.Row, 0, 1, 12)

        End Sub

#End Region

#Region "SelectTNRowIndex【内容】サービス内容一覧の指定行の選択を行う"
        ''' <summary>
        ''' This selects a row of the detail grid by index; the amount-correction handler uses it to
        ''' restore its row after the grid is rebuilt.
        ''' </summary>
        Private Sub SelectTNRowIndex(ByVal rowIndex As Integer)
            'EDITがクリア済みなので参照に遷移
            Me.spr_TNIchiran_Sheet1.ClearSelection()
            Me.spr_TNIchiran_Sheet1.ActiveRowIndex = rowIndex
            Me.spr_TNIchiran_Sheet1.AddSelection(rowIndex, 0, 1, 12)
        End Sub

#End Region

        '特定サービス一覧ボックスのセルダブルクリック時の処理
#Region "spr_serviceList_CellDoubleClick【内容】特定サービス一覧ボックスのセルダブルクリック時の処理"
        Private Sub spr_serviceList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_ServiceList.CellDoubleClick
            ' The default double-click handling is cancelled before any check, so it stays
            ' cancelled even when one of the early returns is taken.
            e.Cancel = True
            '列ヘッダ以外の時のみ表示を行う。
            If e.ColumnHeader Then
                Return
            End If
            ' A double-click acts like the right button only while that button is enabled and the
            ' form is not in Reference mode.
            If Not btn_Right.Enabled Then
                Return
            End If
            If currentMode = PageMode.Reference Then
                Return
            End If
            btn_Right_Click(sender, e)
        End Sub
#End Region

        '特定入所者一覧ボックスのセルダブルクリック時の処理
#Region "spr_TNIchiran_CellDoubleClick【内容】特定入所者一覧ボックスのセルダブルクリック時の処理"
        ''' <summary>
        ''' A double-click forwards to btn_Up_Click whenever the form is not in Reference mode.
        ''' Unlike the service-list handler, it does not check whether btn_Up is enabled.
        ''' </summary>
        Private Sub spr_TNIchiran_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_TNIchiran.CellDoubleClick
            e.Cancel = True
            '列ヘッダ以外の時のみ表示を行う。
            If e.ColumnHeader Then
                Return
            End If
            If currentMode = PageMode.Reference Then
                Return
            End If
            btn_Up_Click(sender, e)
        End Sub
#End Region

        '集計情報に値を通知する
#Region "SetTotal【内容】集計情報に値を通知する"
        ''' <summary>
        ''' Fills the summary boxes from a calculated object. Cost, insurance claim, the three
        ''' public-expense claims and user burden always come from sip, but the burden boxes may
        ''' come from the manual overrides instead.
        ''' </summary>
        Public Sub SetTotal(ByVal sip As SpecificImprisonedPerson)
            Try

                Me.inm_HiyoGaku.Value = sip.GetCostAmountTotal
                Me.inm_HokenSeikyuGaku.Value = sip.GetInsuranceAmountClaimedTotal
                Me.inm_GokeiHobetsu1.Value = sip.GetPublicExpenseAmountClaimed(1)
                Me.inm_GokeiHobetsu2.Value = sip.GetPublicExpenseAmountClaimed(2)
                Me.inm_GokeiHobetsu3.Value = sip.GetPublicExpenseAmountClaimed(3)
                Me.inm_RiyosyaFtn.Value = sip.GetUserWeightedAmountTotal

                ' Overrides apply only if any slot is non-zero, and then all three come from
                ' selfFtn. With selfFtn = {0, 1200, 0}, the boxes show 0, 1200 and 0, and sip's
                ' sums are ignored even for slots 1 and 3.
                If selfFtn(0) = 0 AndAlso selfFtn(1) = 0 AndAlso selfFtn(2) = 0 Then
                    Me.inm_GokeiHnninFtnGk1.Value = sip.GetPersonLoadMonthlySum(1)
                    Me.inm_GokeiHnninFtnGk2.Value = sip.GetPersonLoadMonthlySum(2)
                    Me.inm_GokeiHnninFtnGk3.Value = sip.GetPersonLoadMonthlySum(3)

                    ' Each selfFtnTotal routine receives the same value that was just put in its
                    ' box.
                    Call selfFtnTotal1(sip.GetPersonLoadMonthlySum(1))
                    Call selfFtnTotal2(sip.GetPersonLoadMonthlySum(2))
                    Call selfFtnTotal3(sip.GetPersonLoadMonthlySum(3))

                Else
                    Me.inm_GokeiHnninFtnGk1.Value = selfFtn(0)
                    Me.inm_GokeiHnninFtnGk2.Value = selfFtn(1)
                    Me.inm_GokeiHnninFtnGk3.Value = selfFtn(2)

                    Call selfFtnTotal1(selfFtn(0))
                    Call selfFtnTotal2(selfFtn(1))
                    Call selfFtnTotal3(selfFtn(2))
                End If


            Catch ex As InvalidDataException

                ' Validation errors go back to the caller. A BusinessException below is only shown
                ' and then swallowed, so boxes not yet filled keep their earlier values.
                Throw ex

            Catch ex As Business.BusinessException
                '①想定されているエラーのためエラー画面への遷移は行わず、警告を表す
                'メッセージを表示し、処理を終了する。
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub
#End Region

        ' ●ページモードSetメソッド● 
#Region " SetReferenceMode  参照モード(Reference) "
        '--------------------------------------------------------------------------------------------------
        ' 【機能】参照モード(Reference)
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub SetReferenceMode()

            ' サービスコード項目とサービス名称(Labelコントロール)を消去
            lbl_ServiceCodeItem.Text = String.Empty
            lbl_ServiceName.Text = String.Empty

            ' ▼ 入力項目のコントロールのEnabled制御
            inm_HiyoTnk.Enabled = False
            ' Turning off inm_HiyoTnk also clears the "entry panel open" flag that the click
            ' handlers check.
            inm_FtnGendoGaku.Enabled = False
            inm_TeikyoDaysuu.Enabled = False ' 提供日数
            inm_Kohi1.Enabled = False
            inm_Kohi2.Enabled = False
            inm_Kohi3.Enabled = False
            inm_GokeiHnninFtnGk1.Enabled = False
            inm_GokeiHnninFtnGk2.Enabled = False
            inm_GokeiHnninFtnGk3.Enabled = False
            ' ▲ 入力項目のコントロールのEnabled制御

            ' ボタンの使用の可否
            btn_Right.Enabled = False
            btn_Down.Enabled = False
            btn_Up.Enabled = False
            btn_KingakuHosei.Enabled = False 'スペース連携
            btn_RowDelete.Enabled = False ' スペース連携
            ' In reference mode the confirm button is hidden, so closing through the back button
            ' is the only way out.
            btn_Kakutei.Visible = False
            btn_Back.Text = "閉じる"
            btn_AutoCreate.Enabled = False 'スペース連携


            ' The first summary entry picks the service kind code. This code expects at least one
            ' summary entry and at least three public-expense services in the list.
            Dim totalInfoList As IList = Me.StyleInvoice.GetTotalInfoList()

            Dim publicExpenseServiceA, publicExpenseServiceB, publicExpenseServiceC As PublicExpenseService

            Dim useTotalInfo As TotalInfo = totalInfoList(0) '集計情報の先頭データを取得

            Dim publicExpenseServiceList As IList = Me.StyleInvoice.GetUsePublicExpenseServiceList(useTotalInfo.GetServiceKindCode)
            publicExpenseServiceA = publicExpenseServiceList(0)
            publicExpenseServiceB = publicExpenseServiceList(1)
            publicExpenseServiceC = publicExpenseServiceList(2)


            ' ▼ 集計項目のコントロールのEnabled制御
            inm_GokeiHnninFtnGk1.Enabled = False
            inm_GokeiHnninFtnGk2.Enabled = False
            inm_GokeiHnninFtnGk3.Enabled = False

            ' Slots whose public-expense service is flagged IsSpecificEntrance get light-green
            ' disabled colors with black text on their claim and burden totals. Other slots keep
            ' whatever disabled colors they had before.
            If publicExpenseServiceA.IsSpecificEntrance Then
                inm_GokeiHobetsu1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHobetsu1.DisabledForeColor = Color.Black

                inm_GokeiHnninFtnGk1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHnninFtnGk1.DisabledForeColor = Color.Black

            End If

            If publicExpenseServiceB.IsSpecificEntrance Then
                inm_GokeiHobetsu2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHobetsu2.DisabledForeColor = Color.Black

                inm_GokeiHnninFtnGk2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHnninFtnGk2.DisabledForeColor = Color.Black


            End If

            If publicExpenseServiceC.IsSpecificEntrance Then
                inm_GokeiHobetsu3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHobetsu3.DisabledForeColor = Color.Black

                inm_GokeiHnninFtnGk3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHnninFtnGk3.DisabledForeColor = Color.Black

            End If
            ' ▲ 集計項目のコントロールのEnabled制御

        End Sub
#End Region

#Region " SetInsertMode  登録・参照モード(Insert) "
        '--------------------------------------------------------------------------------------------------
        ' 【機能】登録・参照モード(Insert)
        ' 【戻値】なし
        ' 【備考】なし
        '--------------------------------------------------------------------------------------------------
        Private Sub SetInsertMode()

            ' ▼ 入力項目のコントロールのEnabled制御
            Dim totalInfoList As IList = Me.StyleInvoice.GetTotalInfoList()
            ' Uses the same first-summary-entry lookup as reference mode to find the three
            ' public-expense services.
            Dim useTotalInfo As TotalInfo = totalInfoList(0) '集計情報の先頭データを取得
            Dim PublicExpenseServiceList As IList = Me.StyleInvoice.GetUsePublicExpenseServiceList(useTotalInfo.GetServiceKindCode)


            inm_HiyoTnk.BackColor = Color.White
            inm_FtnGendoGaku.BackColor = Color.White
            inm_TeikyoDaysuu.BackColor = Color.White

            inm_HiyoTnk.Enabled = True
            ' If the user is on life insurance, the limit-amount field is not touched here, so it
            ' keeps its earlier Enabled state.
            If Not Me.StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                '「特定入所者自己負担限度額」は、利用者の保険種類が生保の場合は入力できません。
                inm_FtnGendoGaku.Enabled = True
            End If

            inm_TeikyoDaysuu.Enabled = True

            ' -- 20111007 --------------- ↓↓↓
            If CType(PublicExpenseServiceList.Item(0), PublicExpenseService).IsSpecificEntrance Then
                inm_Kohi1.BackColor = Color.White
                inm_Kohi1.Enabled = True
            End If

            If CType(PublicExpenseServiceList.Item(1), PublicExpenseService).IsSpecificEntrance Then

                inm_Kohi2.BackColor = Color.White
                inm_Kohi2.Enabled = True
            End If

            If CType(PublicExpenseServiceList.Item(2), PublicExpenseService).IsSpecificEntrance Then

                inm_Kohi3.BackColor = Color.White
                inm_Kohi3.Enabled = True
            End If
            ' -- 20111007 --------------- ↑↓↓
            ' ▲ 入力項目のコントロールのEnabled制御

            btn_Down.Enabled = True

        End Sub
#End Region

#Region "SetTotalControl 【内容】集計項目のコントロールのEnabled制御"
        ''' <summary>
        ''' Recalculates which burden boxes can be edited. It has to run after ShowList, because an
        ''' empty grid disables all three boxes.
        ''' </summary>
        Private Sub SetTotalControl()

            Dim totalInfoList As IList = Me.StyleInvoice.GetTotalInfoList()

            Dim publicExpenseServiceA, publicExpenseServiceB, publicExpenseServiceC As PublicExpenseService

            Dim useTotalInfo As TotalInfo = totalInfoList(0) '集計情報の先頭データを取得

            Dim publicExpenseServiceList As IList = Me.StyleInvoice.GetUsePublicExpenseServiceList(useTotalInfo.GetServiceKindCode)
            publicExpenseServiceA = publicExpenseServiceList(0)
            publicExpenseServiceB = publicExpenseServiceList(1)
            publicExpenseServiceC = publicExpenseServiceList(2)


            ' ▼ 集計項目のコントロールのEnabled制御
            If publicExpenseServiceA.IsSpecificEntrance AndAlso Me.spr_TNIchiran_Sheet1.RowCount > 0 Then

                inm_GokeiHnninFtnGk1.Enabled = True

                inm_GokeiHobetsu1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHobetsu1.DisabledForeColor = Color.Black
            Else

                inm_GokeiHnninFtnGk1.Enabled = False

                inm_GokeiHobetsu1.DisabledForeColor = Color.FromArgb(224, 224, 224)
                inm_GokeiHobetsu1.DisabledBackColor = Color.FromArgb(224, 224, 224)
            End If

            If publicExpenseServiceB.IsSpecificEntrance AndAlso Me.spr_TNIchiran_Sheet1.RowCount > 0 Then

                inm_GokeiHnninFtnGk2.Enabled = True

                inm_GokeiHobetsu2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHobetsu2.DisabledForeColor = Color.Black
            Else

                inm_GokeiHnninFtnGk2.Enabled = False
                inm_GokeiHobetsu2.DisabledForeColor = Color.FromArgb(224, 224, 224)
                inm_GokeiHobetsu2.DisabledBackColor = Color.FromArgb(224, 224, 224)
            End If

            If publicExpenseServiceC.IsSpecificEntrance AndAlso Me.spr_TNIchiran_Sheet1.RowCount > 0 Then

                Me.inm_GokeiHnninFtnGk3.Enabled = True
                inm_GokeiHobetsu3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                inm_GokeiHobetsu3.DisabledForeColor = Color.Black
            Else

                Me.inm_GokeiHnninFtnGk3.Enabled = False
                inm_GokeiHobetsu3.DisabledForeColor = Color.FromArgb(224, 224, 224)
                inm_GokeiHobetsu3.DisabledBackColor = Color.FromArgb(224, 224, 224)
            End If

        End Sub
#End Region

#Region "SetControl 【内容】入力項目のコントロールのEnabled制御"
        ''' <summary>
        ''' Only resets the three burden boxes' backgrounds to white; their Enabled state is left to
        ''' SetTotalControl.
        ''' </summary>
        Private Sub SetControl()

            ' ▼ 入力項目のコントロールのEnabled制御
            inm_GokeiHnninFtnGk1.BackColor = Color.White
            inm_GokeiHnninFtnGk2.BackColor = Color.White
            inm_GokeiHnninFtnGk3.BackColor = Color.White
            ' ▲ 入力項目のコントロールのEnabled制御

        End Sub
#End Region


    End Class

End Namespace
