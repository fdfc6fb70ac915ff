' Manages the list of per-diagnosis specific medical billing entries on this form: an input panel
' is edited, validated and written into the shared optionStyle model, and the grid is then rebuilt
' from that model. The flags isNew and editting and the field seqNo hold the mode: seqNo 0 means
' the next save adds a row, and a positive seqNo means it updates that row. Grid column 12 holds
' the entry object, which editing and deletion read back. Closing either commits totals or
' restores the entries saved in detailList, and a cancel sets cancelFlag.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Util.Info


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice


    Partial Public Class TokuteiForm
        Inherits System.Windows.Forms.Form

        ' ボタン押下時 
        Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click

            ' InvalidDataException from CheckData or the model is caught below. Its message is
            ' shown and focus moves to the offending control, so nothing after the failing step
            ' runs and the panel keeps what the user typed.
            Try

                ' The 99-row limit applies only when a row would be added. In update mode
                ' (editting True, isNew False) no row is added, so a full grid can still be
                ' edited.
                If isNew = True OrElse editting = False Then

                    '一覧行数
                    If Me.spr_TokuteiList_Sheet1.RowCount = 99 Then

                        ' The grid already has 99 rows, so the message is shown and the save
                        ' stops.
                        Call MessageBoxViewer.ShowDialog("N120")
                        Exit Sub

                    End If

                End If

                ' コントロールの背景色を初期化
                SetControlBackColor(Color.White)

                ' 入力チェック
                Call CheckData()

                ' データの追加
                If seqNo > 0 Then

                    ' A positive seqNo comes from btn_Up_Click, so the matching entry in the model
                    ' is replaced instead of appended.
                    Call optionStyle.UpdateConsultation(Me.CreateDetail())

                Else

                    ' When seqNo is 0 (default or insert mode), the entry is appended as a new
                    ' consultation.
                    Call optionStyle.AddConsultation(Me.CreateDetail())
                End If

                ' リストの表示
                Call ShowTokuteiList()

                ' データの選択
                With Me.spr_TokuteiList_Sheet1.Models.Data

                    ' The rebuilt grid is expected to keep model order with row index = seqNo - 1,
                    ' so an update with seqNo 3 reselects row 2.
                    If seqNo > 0 Then

                        Call SelectTokuteiRow(seqNo - 1)
                        Me.btn_RowDelete.Enabled = IsMainTokutei(seqNo - 1)

                    Else

                        ' A new entry is assumed to be appended at the end, so the last row is
                        ' selected.
                        Call SelectTokuteiRow(.RowCount - 1)
                        Me.btn_RowDelete.Enabled = IsMainTokutei(.RowCount - 1)

                    End If

                End With

                ' 入力コントロールのロック
                Call Me.SetEnableInputControll(False)

                ' デフォルトモードに
                Call Me.SetDefaultMode()
                ' This must run after SetDefaultMode because selection above still needs seqNo,
                ' which SetDefaultMode resets to 0. Passing False also clears the life-insurance
                ' lock and resets LifeInsurance to 0.
                Call SetLifeInsuranceControll(False)

                Call tab_LeftSelected(1)

            Catch ex As InvalidDataException

                ' Error codes are resolved to message text by MessageBoxViewer.
                Call MessageBoxViewer.ShowDialog(ex.GetCode())

                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If

            Catch ex As Business.BusinessException
                Call MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub



        ''' <summary>
        ''' ガイドをセットする.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetGuide()

            ' Loads the static help page for this screen from the application's HTML directory
            ' into the embedded browser.
            Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Invoice/Tokutei.html")
            ' Turning off drop-target registration stops files dragged onto the browser from being
            ' opened in it.
            Me.WebBrowser.RegisterAsDropTarget = False

        End Sub


        ''' <summary>
        ''' 入力パネルの内容から明細を作成する.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateDetail() As SpecificConsultation
            ' Validation and lookup errors are reported here and Nothing is returned, so callers
            ' get Nothing instead of an exception.
            Try

                Dim detail As New SpecificConsultation()
                Dim medicalCareInfo As New MedicalCare()

                ' With no identification number selected, the entry only records the wound name.
                ' The MedicalCare set below is then the empty instance created above.
                If Not Me.lbl_ShikibetsuNo.Text.Equals(String.Empty) Then

                    Dim dataController As New Controller.Invoice.DataController()

                    ' 文字番号の設定
                    Dim styleCode As String = ""
                    ' This maps the form's style number to the code used for the medical-care
                    ' master lookup, for example "16" gives "70". Any other style number leaves
                    ' the code empty. The same mapping is repeated in CheckData, so the two must
                    ' stay in step.
                    Select Case optionStyle.GetBasicInfo.GetStyleNo()
                        Case "05", "16", "09"           '2013/07/22追加
                            styleCode = "70"
                        Case "06", "17", "10"           '2013/07/22追加
                            styleCode = "60"
                    End Select

                    '医療保険マスタのサービス項目コードを算出する。
                    medicalCareInfo = dataController.GetMedicalCare(styleCode, Me.lbl_ShikibetsuNo.Text, optionStyle.GetBasicInfo.GetServiceYmm)
                    ' The identification number stored on the entry is the master's service item
                    ' code, not the label text itself.
                    detail.SetIdentificationNo(medicalCareInfo.GetServiceItemCode())
                    detail.SetUnitage(medicalCareInfo.GetUnitage())
                    ' Day counts are converted to Int16, and every unit total below is derived
                    ' from the master unitage. For example, a unitage of 250 over 4 days gives a
                    ' service unitage of 1000.
                    detail.SetServiceCount(Convert.ToInt16(Me.inm_Days.Value))
                    detail.SetServiceUnitage(detail.GetUnitage() * detail.GetServiceCount())

                    ' 公費ごとの情報を設定
                    detail.SetPublicExpenseCount(Convert.ToInt16(Me.inm_TokuteiKouhi1.Value), 1)
                    ' Each public-expense slot (1 to 3) gets its own day count, and its unitage is
                    ' that count times the same master unitage. For example, 2 days at 250 gives
                    ' 500.
                    detail.SetPublicExpenseServiceUnitage(detail.GetPublicExpenseCount(1) * detail.GetUnitage(), 1)
                    detail.SetPublicExpenseCount(Convert.ToInt16(Me.inm_TokuteiKouhi2.Value), 2)
                    detail.SetPublicExpenseServiceUnitage(detail.GetPublicExpenseCount(2) * detail.GetUnitage(), 2)
                    detail.SetPublicExpenseCount(Convert.ToInt16(Me.inm_TokuteiKouhi3.Value), 3)
                    detail.SetPublicExpenseServiceUnitage(detail.GetPublicExpenseCount(3) * detail.GetUnitage(), 3)

                    detail.SetRecapitulation(ied_Tekiyou.Text)

                End If

                ' Every entry, including a wound-name-only entry, carries the current seqNo. The
                ' model uses it to tell update from add.
                detail.SetSeqNo(Me.seqNo)
                detail.SetWoundName(Me.icmb_Syobyomei.Text)
                detail.SetMedicalCare(medicalCareInfo)

                Return detail

            Catch ex As InvalidDataException

                Call MessageBoxViewer.ShowDialog(ex.GetCode())

                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If

            Catch ex As Business.BusinessException
                Call MessageBoxViewer.ShowErrorDialog(ex)
            End Try

            ' Reached only after an error was caught and reported above.
            Return Nothing

        End Function

        ' 上ボタン押下時 
        Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click

            ' Loads the active grid row into the input panel and switches to update mode.
            Try      ' 未入力・未保存があればダイアログ表示

                ' If the user is adding or editing, or IsSyobyomei reports pending input,
                ' confirmation is asked before that work is discarded.
                If (isNew = True OrElse editting = True) OrElse Me.IsSyobyomei() = True Then

                    ' 追加対象のメッセージを選択する
                    If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.No Then
                        ' Choosing No keeps the current edit untouched.
                        Exit Sub

                    End If

                End If

                ' 明細データ番号の取得
                seqNo = CType(Me.spr_TokuteiList_Sheet1.Cells(spr_TokuteiList_Sheet1.ActiveRowIndex, 12).Value, SpecificConsultation).GetSeqNo()


                ' モデルから該当のデータを取り出す
                Dim data As SpecificConsultation = optionStyle.GetSpecificConsultation(seqNo)

                ' The entry is read back from the model by seqNo rather than from the grid cells,
                ' so the panel shows the stored values.
                With data

                    ' 傷病名のみの場合
                    If .GetIdentificationNo.Equals(String.Empty) = True Then

                        ' UIコントロール戻し
                        Call SetEnableInputControll(False)

                        ' SetEnableInputControll(False) cleared and disabled the wound-name combo,
                        ' so it is re-enabled and refilled here. For a wound-name-only row, only
                        ' the wound name stays editable.
                        Me.icmb_Syobyomei.Enabled = True

                        ' The wound name is set after SetEnableInputControll, because that method
                        ' clears the combo text.
                        Me.icmb_Syobyomei.Text = data.GetWoundName()

                        ' 一覧から選択された場合
                    Else

                        ' UIコントロール戻し
                        Call SetEnableInputControll(True)

                        Me.icmb_Syobyomei.Text = data.GetWoundName()

                        ' The panel is filled back from the stored entry. Only the day counts and
                        ' remarks are editable; the labels show master data.
                        Me.lbl_ShikibetsuNo.Text = .GetIdentificationNo
                        Me.lbl_ShikibetsuName.Text = .GetMedicalCare().GetServiceName()
                        Me.lbl_KinkyuTani.Text = .GetUnitage().ToString()
                        Me.inm_Days.Value = .GetServiceCount()
                        ' 公費ごとの日数
                        Me.inm_TokuteiKouhi1.Value = .GetPublicExpenseCount(1)
                        Me.inm_TokuteiKouhi2.Value = .GetPublicExpenseCount(2)
                        Me.inm_TokuteiKouhi3.Value = .GetPublicExpenseCount(3)
                        Me.ied_Tekiyou.Text = .GetRecapitulation()

                    End If

                End With
                ' Comment display
                CommentDisplay(data.GetMedicalCare)

                ' モードの切替
                Call Me.SetUpdateMode()
                ' This must follow the panel load: SetLifeInsuranceControll only acts when an
                ' identification number is shown and an applied law number "12" is found. It locks
                ' the matching public-expense slot.
                Call SetLifeInsuranceControll(True)

            Catch ex As InvalidDataException

                Call MessageBoxViewer.ShowDialog(ex.GetCode())

                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If

            Catch ex As Business.BusinessException
                Call MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        '生保ラベル設定

        Private Sub inm_Days_TextChanged(sender As Object, e As EventArgs) Handles inm_Days.TextChanged

            ' While a slot is locked as life insurance, its day count follows the total days.
            ' LifeInsurance is 0 when no slot is locked, and then no case matches.
            If IsLifeInsurance() Then

                Select Case Me.LifeInsurance

                    Case 1  '生保が公費1
                        ' For example, with slot 1 locked, typing 5 days sets public expense 1 to
                        ' 5 as well.
                        Me.inm_TokuteiKouhi1.Value = inm_Days.Value

                    Case 2  '生保が公費2
                        Me.inm_TokuteiKouhi2.Value = inm_Days.Value

                    Case 3  '生保が公費3
                        Me.inm_TokuteiKouhi3.Value = inm_Days.Value

                End Select

            End If

        End Sub


        ' スプレッドのダブルクリックイベント
        Private Sub spr_TokuteiList_DoubleClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_TokuteiList.CellDoubleClick

            ' Double-clicks on the column header are ignored.
            If e.ColumnHeader = True Then
                Exit Sub
            End If

            ' 閲覧モードの場合
            If Me.currentMode = PageMode.Reference Then

                ' In reference mode the spread's default double-click action is cancelled, so rows
                ' cannot be edited.
                e.Cancel = True
                Exit Sub


            Else
                ' Otherwise a double-click acts as the Up button, but only while that button is
                ' enabled.
                If Me.btn_Up.Enabled = True Then

                    Call btn_Up_Click(sender, e)
                    e.Cancel = True
                    Exit Sub

                End If
            End If
        End Sub

        ' リストクリック時 
        Private Sub spr_TokuteiList_Click(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_TokuteiList.CellClick

            ' Header clicks do not change the selection or the mode.
            If e.ColumnHeader = True Then
                Exit Sub
            End If

            ' Check Window Editing 
            If Me.editting = True Then


                ' 追加中
                If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                    ' The user accepted discarding the edit. The panel is cleared and locked, and
                    ' the form returns to default mode before the clicked row is selected.
                    Call SetEnableInputControll(False)

                    ' デフォルトモードに
                    Call SetDefaultMode()

                    ' Clears any life-insurance slot lock and resets LifeInsurance to 0.
                    Call SetLifeInsuranceControll(False)

                    ' 指定行の選択
                    Me.spr_TokuteiList_Sheet1.ClearSelection()
                    ' AddSelection covers the 12 value columns 0 to 11, the same span used by
                    ' SelectTokuteiRow.
                    Me.spr_TokuteiList_Sheet1.ActiveRowIndex = e.Row
                    ' The delete button follows the clicked row, because IsMainTokutei decides
                    ' whether that row may be deleted.
                    Me.spr_TokuteiList_Sheet1.AddSelection(e.Row, 0, 1, 12)

                    ' 削除ボタンの再設定
                    Me.btn_RowDelete.Enabled = IsMainTokutei(e.Row)

                End If

            End If

        End Sub

        ''' <summary>
        ''' Keeps the delete button in step with keyboard or mouse selection, but only while the
        ''' form is idle.
        ''' </summary>
        Sub spr_TokuteiList_SelectionChanged(sender As Object, e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_TokuteiList.SelectionChanged

            ' An empty grid has no row to evaluate.
            If Me.spr_TokuteiList_Sheet1.RowCount <= 0 Then

                Exit Sub

            End If

            ' 閲覧モードならば
            If Me.currentMode = PageMode.Reference Then

                ' In reference mode the delete button is left as it is.
                Exit Sub

            End If

            ' モードのチェック
            If isNew = True OrElse editting = True Then

                ' While adding or editing, the delete button stays as SetInsertMode or
                ' SetUpdateMode set it (disabled).
                Exit Sub

            End If

            ' 行の選択
            With e.Range

                ' Only the first row of the selection range is used.
                Dim selectRow As Integer = .Row

                ' 削除ボタンの再設定
                Me.btn_RowDelete.Enabled = IsMainTokutei(selectRow)

            End With

        End Sub

        ' 行削除キックイベント
        Private Sub btn_RowDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RowDelete.Click

            ' Deletion always asks for confirmation first.
            If MessageBoxViewer.ShowDialog("C003") = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            ' 特定請求リストの行数が０でない場合処理を継続
            If Me.spr_TokuteiList_Sheet1.RowCount >= 1 Then

                ' 選択行がなければ終了
                If Me.spr_TokuteiList_Sheet1.ActiveRowIndex < 0 Then
                    ' No active row means there is nothing to delete.
                    Exit Sub
                End If


                ' データの削除
                Call Me.optionStyle.RemoveConsultation(Me.spr_TokuteiList_Sheet1.Cells(spr_TokuteiList_Sheet1.ActiveRowIndex, 12).Value())

                ' グリッドの更新
                Call ShowTokuteiList()

                ' 先頭行がフォーカスされるようにする
                Call SelectTokuteiRow(0)

                ' 入力欄を操作不能にする
                Call SetEnableInputControll(False)

                ' After the rebuild, the first row is selected and the input panel is cleared and
                ' locked.
                Call tab_LeftSelected(1)

            End If

        End Sub

        ' 確定ボタンイベント
        Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

            ' InvoiceException from the total calculation is shown as a warning, and the form
            ' stays open.
            Try
                ' 未入力・未保存があればダイアログ表示
                If (Me.isNew = True OrElse Me.editting = True) Then

                    ' 追加対象のメッセージを選択する
                    If MessageBoxViewer.ShowDialog("C029") = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If

                End If

                ' Totals are recalculated from the current entries before the form closes, so the
                ' committed list is reflected in them.
                Me.optionStyle.CalcTradingVolumeTotal(2)

                ' 画面を閉じる
                Me.Close()
            Catch ex As InvoiceException
                MessageBoxViewer.ShowWarningDialog(ex)
            End Try

        End Sub


        ' 保存イベント
        Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click

            ' 未保存があればダイアログ表示
            If Me.isNew = True OrElse Me.editting = True Then

                ' 追加対象のメッセージを選択する
                If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.No Then
                    ' Choosing No keeps the form open with the current edit.
                    Exit Sub
                End If

            End If

            ' すべてのデータを削除
            Call Me.optionStyle.RemoveAllConsultation()

            ' 退避していたデータを登録
            If Me.detailList.Count > 0 Then

                ' Entries are re-added in detailList order.
                Dim consultation As SpecificConsultation
                For Each consultation In detailList

                    Call Me.optionStyle.AddConsultation(consultation)
                Next

            End If

            ' 保存はキャンセル
            Me.cancelFlag = True

            ' cancelFlag is set before closing so that code reading it after the form closes sees
            ' the cancel.
            Me.Close()

        End Sub

        ' リストの表示
        Private Sub ShowTokuteiList()

            ' Clearing first means rows left from an earlier, longer list are not kept.
            Me.spr_TokuteiList_Sheet1.RowCount = 0

            'データ取得
            Dim dataList As IList = Me.optionStyle.GetSpecificConsultationList
            ' wkNo is the grid row index and follows the model list order, which btn_Down_Click
            ' relies on when it reselects by seqNo.
            Dim wkNo As Integer = 0

            Me.spr_TokuteiList_Sheet1.RowCount = dataList.Count

            With Me.spr_TokuteiList_Sheet1.Models.Data

                Dim data As SpecificConsultation
                For Each data In dataList

                    ' The column layout is fixed: 0 wound name, 1 identification number, 2
                    ' unitage, 3 days, 4 service unitage, 5 to 10 count and unitage for public
                    ' expenses 1 to 3, 11 remarks.
                    .SetValue(wkNo, 0, data.GetWoundName())
                    .SetValue(wkNo, 1, data.GetIdentificationNo())
                    .SetValue(wkNo, 2, data.GetUnitage())
                    .SetValue(wkNo, 3, data.GetServiceCount())
                    .SetValue(wkNo, 4, data.GetServiceUnitage())
                    ' 公費ごとの日数
                    .SetValue(wkNo, 5, data.GetPublicExpenseCount(1))
                    .SetValue(wkNo, 6, data.GetPublicExpenseServiceUnitage(1))
                    .SetValue(wkNo, 7, data.GetPublicExpenseCount(2))
                    .SetValue(wkNo, 8, data.GetPublicExpenseServiceUnitage(2))
                    .SetValue(wkNo, 9, data.GetPublicExpenseCount(3))
                    .SetValue(wkNo, 10, data.GetPublicExpenseServiceUnitage(3))

                    .SetValue(wkNo, 11, data.GetRecapitulation())
                    ' Column 12 holds the entry object itself. btn_Up_Click and
                    ' btn_RowDelete_Click read it back.
                    .SetValue(wkNo, 12, data)


                    wkNo = wkNo + 1

                Next

            End With

            ' A non-empty list selects row 0 and enables the list actions, while an empty list
            ' disables them all.
            If Me.spr_TokuteiList_Sheet1.Rows.Count > 0 Then

                Call SelectTokuteiRow(0)
                Me.icmb_Syobyomei.Enabled = True
                Me.btn_Up.Enabled = True
                Me.btn_Down.Enabled = True

                Me.btn_RowDelete.Enabled = IsMainTokutei(0)

            Else

                Me.icmb_Syobyomei.Enabled = False
                Me.btn_Up.Enabled = False
                Me.btn_Down.Enabled = False
                Me.btn_RowDelete.Enabled = False

            End If

            ' The count label uses "##0", so 0 entries show "0 件" rather than an empty string.
            Me.lbl_Number.Text = dataList.Count.ToString("##0") + " 件"

        End Sub

        ' インデックスから処理区分をセットする
        Private Sub SetDisplayHeader()

            ' The title shows the service month, the user name and the style name from the shared
            ' model.
            Dim invoiceInfo As BasicInfo = Me.optionStyle.GetBasicInfo()

            Me.ctrl_Title.SetProvisionMonth(invoiceInfo.GetServiceYmm())
            Me.ctrl_Title.SetUserName(invoiceInfo.GetName())
            Me.ctrl_Title.SetStyleName(Me.optionStyle.GetIdentificationNo().GetStyleName())

        End Sub

        ' モードをDefaultにする
        Private Sub SetDefaultMode()

            ' コントロールの背景色を初期化
            SetControlBackColor(Color.White)

            ' The Down button is available in default mode only when IsTokutei allows it.
            Me.btn_Down.Enabled = IsTokutei()

            Me.editting = False
            Me.isNew = False
            ' Resetting seqNo to 0 means the next save adds a new row rather than updating one.
            seqNo = 0

        End Sub

        ' モードを追加にする
        Private Sub SetInsertMode()

            ' コントロールの背景色を初期化
            SetControlBackColor(Color.White)

            ' In insert mode saving is allowed, but deletion is blocked until the mode ends.
            Me.btn_Down.Enabled = True
            Me.btn_RowDelete.Enabled = False

            Me.editting = True
            Me.isNew = True
            ' seqNo 0 makes btn_Down_Click call AddConsultation.
            seqNo = 0
        End Sub

        ' モードを修正にする
        Private Sub SetUpdateMode()

            ' コントロールの背景色を初期化
            SetControlBackColor(Color.White)

            ' Update mode keeps seqNo as set by btn_Up_Click, so saving replaces that entry.
            Me.btn_Down.Enabled = True
            Me.btn_RowDelete.Enabled = False

            Me.icmb_Syobyomei.Focus()

            Me.editting = True
            Me.isNew = False
        End Sub

        'フォーム項目の有効、無効を指定します。
        Private Sub SetEnableInputControll(ByVal enable As Boolean)

            ' Every call clears the wound-name items, text and comment, whatever enable is.
            ' Callers that set the wound name must do so afterwards.
            Me.icmb_Syobyomei.Items.Clear()
            Me.icmb_Syobyomei.Text = ""
            Me.icmb_Syobyomei.Enabled = enable
            Me.inm_Days.Enabled = enable
            lbl_Comment.Text = String.Empty
            Me.ied_Tekiyou.Enabled = enable

            ' 特定期間請求の場合
            ' 生保、労災、自賠責のコントロールを非アクティブにする
            Dim totalInfoList As IList = Me.optionStyle.GetTotalInfoList()
            ' The first total-info entry and the first three public-expense services are read by
            ' index, so those lists must hold at least one and three items.
            Dim totalInfoData As TotalInfo = totalInfoList(0)
            Dim publicList As IList = Me.optionStyle.GetUsePublicExpenseServiceList(totalInfoData.GetServiceKindCode())

            Dim publicExpenseService1 As PublicExpenseService = publicList(0)
            Dim publicExpenseService2 As PublicExpenseService = publicList(1)
            Dim publicExpenseService3 As PublicExpenseService = publicList(2)

            ' When enabling, each public-expense slot opens only if its applied law number is set
            ' and its service is marked as specific medical. Both conditions must hold, for
            ' example a law number with IsSpecificMedical False stays locked.
            If enable = True Then

                ' 適用番号がなければ入力不能にする
                If Me.optionStyle.GetBasicInfo.GetLawNo(1).Equals(String.Empty) = True Then
                    Me.inm_TokuteiKouhi1.Enabled = False
                Else
                    Me.inm_TokuteiKouhi1.Enabled = True
                End If

                ' 適用番号があっても特定公費の対象外であればロック
                If publicExpenseService1.IsSpecificMedical() = False Then
                    Me.inm_TokuteiKouhi1.Enabled = False
                End If

                If Me.optionStyle.GetBasicInfo.GetLawNo(2).Equals(String.Empty) = True Then
                    Me.inm_TokuteiKouhi2.Enabled = False
                Else
                    Me.inm_TokuteiKouhi2.Enabled = True
                End If

                ' 適用番号があっても特定公費の対象外であればロック
                If publicExpenseService2.IsSpecificMedical() = False Then
                    Me.inm_TokuteiKouhi2.Enabled = False
                End If

                If Me.optionStyle.GetBasicInfo.GetLawNo(3).Equals(String.Empty) = True Then
                    Me.inm_TokuteiKouhi3.Enabled = False
                Else
                    Me.inm_TokuteiKouhi3.Enabled = True
                End If

                ' 適用番号があっても特定公費の対象外であればロック
                If publicExpenseService3.IsSpecificMedical() = False Then
                    Me.inm_TokuteiKouhi3.Enabled = False
                End If

            Else
                ' When disabling, all panel values are reset to empty or 0 and the three slots are
                ' locked. The wound-name combo stays usable only if IsTokutei allows it.
                Me.icmb_Syobyomei.Enabled = IsTokutei()
                Me.lbl_ShikibetsuNo.Text = String.Empty
                Me.lbl_ShikibetsuName.Text = String.Empty
                Me.lbl_KinkyuTani.Text = String.Empty
                Me.inm_Days.Value = 0
                ' 公費ごとの日数
                Me.inm_TokuteiKouhi1.Value = 0
                Me.inm_TokuteiKouhi2.Value = 0
                Me.inm_TokuteiKouhi3.Value = 0
                Me.ied_Tekiyou.Text = String.Empty

                Me.inm_TokuteiKouhi1.Enabled = enable
                Me.inm_TokuteiKouhi2.Enabled = enable
                Me.inm_TokuteiKouhi3.Enabled = enable

            End If

            ' The wound-name list is refilled only when the combo ends up enabled, after the Clear
            ' above.
            If Me.icmb_Syobyomei.Enabled.Equals(True) Then

                Call SetWoundNameList()

            End If

        End Sub

        ''' <summary>
        ''' 生保ラベルを指定します。
        ''' </summary>
        ''' <param name="enable"></param>
        Private Sub SetLifeInsuranceControll(ByVal enable As Boolean)

            ' The lock applies only when an identification number is shown. Passing False, or
            ' having no number shown, restores the silver disabled colour and sets LifeInsurance
            ' to 0.
            If enable = True And Not Me.lbl_ShikibetsuNo.Text.Equals(String.Empty) Then

                ' When IsLifeInsurance is False, nothing changes here, so any earlier lock and
                ' LifeInsurance value remain.
                If Me.IsLifeInsurance() = True Then

                    '保険者番号の公費が２行あったとき下の行に生保がいる場合
                    If Me.optionStyle.GetBasicInfo.GetLawNo(1).Equals("12") = True Then

                        ' The life-insurance slot is locked with a distinct disabled colour, and
                        ' inm_Days_TextChanged fills it.
                        Me.inm_TokuteiKouhi1.Enabled = False
                        Me.inm_TokuteiKouhi1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                        Me.LifeInsurance = 1

                    End If
                    '保険者番号の公費が２行あったとき上の行に生保がいる場合
                    If Me.optionStyle.GetBasicInfo.GetLawNo(2).Equals("12") = True Then

                        Me.inm_TokuteiKouhi2.Enabled = False
                        Me.inm_TokuteiKouhi2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                        ' The checks run in slot order, so if more than one law number is "12",
                        ' the last matching slot sets LifeInsurance.
                        Me.LifeInsurance = 2

                    End If
                    '単独
                    If Me.optionStyle.GetBasicInfo.GetLawNo(3).Equals("12") = True Then

                        Me.inm_TokuteiKouhi3.Enabled = False
                        Me.inm_TokuteiKouhi3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                        Me.LifeInsurance = 3

                    End If
                End If
            Else
                ' Restores the normal disabled colour on all three slots, whichever one was locked
                ' before.
                Me.inm_TokuteiKouhi1.DisabledBackColor = Color.Silver
                Me.inm_TokuteiKouhi2.DisabledBackColor = Color.Silver
                Me.inm_TokuteiKouhi3.DisabledBackColor = Color.Silver
                Me.LifeInsurance = 0
            End If

        End Sub


        ''' <summary>
        ''' 傷病名リストにデータをセットする.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetWoundNameList()

            ' 傷病名リストの取得
            Dim woundNameList As IList = optionStyle.GetWoundNameList()

            ' 傷病名のデータをリストにセットする
            Dim woundName As String
            ' Items are appended, so callers rely on SetEnableInputControll having cleared the
            ' list first.
            For Each woundName In woundNameList
                Me.icmb_Syobyomei.Items.Add(woundName)
            Next

        End Sub


        ' 背景色の設定
        Private Sub SetControlBackColor(ByVal controlColor As Color)

            ' Resets the input controls to white before each mode change or save, so any highlight
            ' from an earlier check is removed.
            Me.icmb_Syobyomei.BackColor = controlColor
            Me.inm_Days.BackColor = controlColor
            ' 公費ごとの日数
            Me.inm_TokuteiKouhi1.BackColor = controlColor
            Me.inm_TokuteiKouhi2.BackColor = controlColor
            Me.inm_TokuteiKouhi3.BackColor = controlColor
            Me.ied_Tekiyou.BackColor = controlColor

        End Sub


        ' 医療品目プレビューから行選択
        Private Sub SelectMedicalCode(ByVal activeRow As Integer)

            ' 医療品目プレビューの行数が０でない場合処理を継続
            If Me.spr_ServiceList_Sheet1.RowCount >= 1 Then

                ' 選択行がなければ終了
                If activeRow < 0 Then
                    ' A negative row index means no row is selected.
                    Exit Sub
                End If

                ' データの取出し
                Dim medicalCareInfo As MedicalCare = spr_ServiceList_Sheet1.Cells(activeRow, 2).Value

                ' UIコントロール設定
                Call SetEnableInputControll(True)

                Me.lbl_ShikibetsuNo.Text = medicalCareInfo.GetServiceItemCode
                Me.lbl_ShikibetsuName.Text = medicalCareInfo.GetServiceName
                ' The "###,###" format groups digits, so 1500 shows as "1,500" and 0 shows as an
                ' empty label.
                Me.lbl_KinkyuTani.Text = medicalCareInfo.GetUnitage.ToString("###,###")

                ' Comment display
                CommentDisplay(medicalCareInfo)

            End If

        End Sub


        ' 医療品目プレビューから指定データを選択する
        Private Sub SelectServiceRow(ByVal rowIndex As Integer)

            ' The selection spans columns 0 and 1 of the chosen row.
            Me.spr_ServiceList_Sheet1.ClearSelection()
            Me.spr_ServiceList_Sheet1.ActiveRowIndex = rowIndex
            Me.spr_ServiceList_Sheet1.AddSelection(rowIndex, 0, 1, 2)

        End Sub

        ' 特定請求リストから指定データを選択する
        Private Sub SelectTokuteiRow(ByVal rowIndex As Integer)

            ' Selects columns 0 to 11 of the row and makes it active, so ActiveRowIndex is then
            ' correct for editing and deletion.
            Me.spr_TokuteiList_Sheet1.ClearSelection()
            Me.spr_TokuteiList_Sheet1.ActiveRowIndex = rowIndex
            Me.spr_TokuteiList_Sheet1.AddSelection(rowIndex, 0, 1, 12)

        End Sub

        ''' <summary>
        ''' 入力チェック
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckData()

            ' 傷病名
            CheckContainHalfSpace(Me.icmb_Syobyomei)  ' 半角スペース
            ' Wound-name checks always run, because every entry carries a wound name. Each failed
            ' check throws InvalidDataException for btn_Down_Click to report.
            CheckHalfwidth(Me.icmb_Syobyomei)         ' 半角文字
            ' The wound-name length is checked here as well.
            CheckDigitNumber(Me.icmb_Syobyomei)       ' 桁数

            ' 識別番号が空の場合
            If Me.lbl_ShikibetsuNo.Text.Equals(String.Empty) = True Then

                ' 必須チェック
                CheckRequire(Me.icmb_Syobyomei)

                ' それ以外の場合
            Else

                ' 日数
                UIDataValidator.CheckRequire(Me.inm_Days)

                ' 特定公費日数１～３ <= 日数
                Dim dataCOntroler As New DataController
                ' The master record is looked up again with the same style-code mapping as
                ' CreateDetail, for the limit and remarks rules.
                Dim medicalCareInfo As MedicalCare
                ' 文字番号の設定
                Dim styleCode As String = ""
                Select Case optionStyle.GetBasicInfo.GetStyleNo()
                    Case "05", "16", "09"           '2013/07/22追加
                        styleCode = "70"
                    Case "06", "17", "10"           '2013/07/22追加
                        styleCode = "60"
                End Select

                '医療保険マスタのサービス項目コードを算出する。
                medicalCareInfo = dataCOntroler.GetMedicalCare(styleCode, Me.lbl_ShikibetsuNo.Text, optionStyle.GetBasicInfo.GetServiceYmm)

                ' When the master calculation period is "01", the day count is checked against the
                ' master limit count.
                If medicalCareInfo.GetCalcPriod.Equals("01") Then
                    ' 当日・月ごとの場合は限度回数チェックを行う。（010630追加）
                    UIDataValidator.CheckLowerThan(Me.inm_Days, medicalCareInfo.GetLimitCount, "N042")
                End If

                ' Each public-expense day count is checked against the total days. For example, 3
                ' days total with 4 entered in slot 1 fails with "N048".
                UIDataValidator.CheckLowerThan(Me.inm_TokuteiKouhi1, Me.inm_Days, "N048")
                UIDataValidator.CheckLowerThan(Me.inm_TokuteiKouhi2, Me.inm_Days, "N048")
                UIDataValidator.CheckLowerThan(Me.inm_TokuteiKouhi3, Me.inm_Days, "N048")

                ' 適用番号が12（生活保護）が含まれるとき
                If IsLifeInsurances() Then
                    ' When a "12" law number is present, the day counts are cross-checked against
                    ' the basic info by CheckLifeInsurance.
                    CheckLifeInsurance(Me.inm_Days, Me.inm_TokuteiKouhi1, Me.inm_TokuteiKouhi2, Me.inm_TokuteiKouhi3, optionStyle.GetBasicInfo)

                End If

                ' 摘要
                If medicalCareInfo.GetRemarksCondition.Equals(String.Empty) = False Then
                    ' Remarks are required only when the master record carries a remarks
                    ' condition, but the half-width space check always runs.
                    UIDataValidator.CheckRequire(Me.ied_Tekiyou)       ' 必須チェック
                End If
                UIDataValidator.CheckContainHalfSpace(Me.ied_Tekiyou)      ' 半角スペース 

                ' 対応付けチェック
                Dim consultationList As IList = optionStyle.GetSpecificConsultationList
                ' Other entries with the same wound name must pass the identification number
                ' correlation check. When adding, seqNo is 0, so every existing row with that name
                ' is compared.
                For i As Integer = 0 To consultationList.Count - 1
                    Dim consul As Business.Invoice.TO.SpecificConsultation = consultationList(i)

                    ' 自画面、自レコード場合は判定を行わない
                    If consul.GetSeqNo.Equals(seqNo) = False _
                        AndAlso consul.GetWoundName.Equals(Me.icmb_Syobyomei.Text) = True Then

                        ' The check compares the chosen identification number with the one already
                        ' stored for that wound name.
                        CheckCorrelation(Me.icmb_Syobyomei, Me.lbl_ShikibetsuNo, consul.GetIdentificationNo)

                    End If
                Next
            End If
        End Sub

    End Class
End Namespace
