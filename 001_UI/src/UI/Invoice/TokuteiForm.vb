' Edits the list of consultation detail rows held by an OptionStyleInvoice, using a modal form
' with a service master grid on the left and the current rows on the right. ShowDialog stores the
' style and the page mode. Load then fills both grids and keeps the list the style returns in
' detailList. Choosing a service or an existing row puts the input panel into insert or update
' mode through the editting, isNew and seqNo fields. The add/update button validates with
' CheckData, builds a SpecificConsultation with CreateDetail, writes it back to the style and
' redraws the grid with ShowTokuteiList. Confirm recalculates the trading total and closes. Back
' clears the style, re-adds the entries kept in detailList and sets the flag that IsCancel
' reports. The shared check helpers throw InvalidDataException carrying a message code and
' optionally a control, which each handler catches to show the message and focus that control.
Imports Business
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Master.TO
Imports Controller.Invoice
Imports Util.Info

Namespace UI.Invoice
Partial Public Class TokuteiForm

#Region "フィールド"

    '請求書情報スタイル
    Private optionStyle As OptionStyleInvoice

    '活動モード
    Private currentMode As PageMode

    '特定診療費情報一覧
    Private detailList As System.Collections.IList

    '　データ入力中か
    Private editting As Boolean = False

    '　新規状態か
    Private isNew As Boolean = False

    '管理番号
    Private seqNo As Int16 = 0

    '生命保険
    Private LifeInsurance As Integer = 0

    'キャンセル
    Private cancelFlag As Boolean = False

    'コントローラ
    Private controller As DataController = New DataController

    'サービスマスタ登録（特定診療） 参照用
    Private sansyouFormMode As UI.TOK.SpecificMasterControl
    ''' <summary>
    ''' Created anew each time the reference window is opened from the menu, with IsReference set
    ''' before it is handed to that window; nothing else in this form reads it.
    ''' </summary>
    Private commonInfo As CommonInfo
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' 特定診療費情報フォームの初期化
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region

#Region "フォームイベント"

    ''' <summary>
    ''' Holds the vertical scroll bar that Spr_ServiceList_ScrollBar_Load finds among
    ''' spr_ServiceList's child controls; its VisibleChanged handler keeps it on screen.
    ''' </summary>
    Private spr_ServiceListVsBar As System.Windows.Forms.VScrollBar
    ''' <summary>
    ''' Holds the vertical scroll bar that Spr_TokuteiList_ScrollBar_Load finds among
    ''' spr_TokuteiList's child controls, handled the same way as the service list bar.
    ''' </summary>
    Private spr_TokuteiListVsBar As System.Windows.Forms.VScrollBar

    ''' <summary>
    ''' 特定診療費情報フォームの表示処理
    ''' </summary>
    ''' <param name="owner">親ウィンドウ</param>
    ''' <param name="styleInvoice">請求書情報スタイル</param>
    ''' <param name="mode">活動モード</param>
    ''' <returns>ダイアログの結果</returns>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal styleInvoice As IStyleInvoice, ByVal mode As PageMode) As DialogResult
        Try
            ' The style must be stored before SetDisplayHeader runs, because the header reads
            ' GetBasicInfo from it. If the caller passes any other IStyleInvoice type, CType
            ' throws and the general catch below reports it.
            Me.optionStyle = CType(styleInvoice, OptionStyleInvoice)
            SetDisplayHeader()
            ' currentMode is assigned before MyBase.ShowDialog because showing the form raises
            ' Load, which branches on both currentMode and optionStyle.
            Me.currentMode = mode
            Return MyBase.ShowDialog(owner)
        Catch ex As InvalidDataException
            ' InvalidDataException carries a message code and optionally the control that failed;
            ' every handler in this form follows this same show-then-focus pattern.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Reached only when an exception was caught; a normal close returns whatever
        ' MyBase.ShowDialog reported.
        Return DialogResult.None
    End Function

    ''' <summary>
    ''' 特定診療費情報フォームの起動時処理
    ''' </summary>
    Private Sub TokuteiForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both grids start empty, so the row counts set later come only from the loaded lists.
        Me.spr_ServiceList.RowCount = 0
        Me.spr_TokuteiList.RowCount = 0

        ' ヘルプ（Ｆ1キー）の設定
        Hlp.SetFormHelp.SetFormHelp(Me, Me.ToolStripMenuItem)

        ' The menu item that opens the master reference window is shown and enabled only when the
        ' controller reports that the service master is not loaded.
        If controller.ServiceMasterIsLoaded Then
            Me.mnu_SpecificMasterControl.Visible = False
            Me.mnu_SpecificMasterControl.Enabled = False
        Else
            Me.mnu_SpecificMasterControl.Visible = True
            Me.mnu_SpecificMasterControl.Enabled = True
        End If

        'サービスリストのスクロールバー初期設定
        Spr_ServiceList_ScrollBar_Load(Me.spr_ServiceList)
        'スクロールバー初期設定
        Spr_TokuteiList_ScrollBar_Load(Me.spr_TokuteiList)

        '各ラベル設定
        If optionStyle.GetBasicInfo.GetLawNo(1).Equals("") Then
            ' Each of the three law number slots drives two labels with identical text; an empty
            ' law number blanks both, otherwise both show "法：" followed by the number.
            Me.lbl_Houbetsu1_1.Text = ""
            Me.lbl_Houbetsu1_2.Text = ""
        Else
            Me.lbl_Houbetsu1_1.Text = "法：" + optionStyle.GetBasicInfo.GetLawNo(1)
            Me.lbl_Houbetsu1_2.Text = "法：" + optionStyle.GetBasicInfo.GetLawNo(1)
        End If
        If optionStyle.GetBasicInfo.GetLawNo(2).Equals("") Then
            Me.lbl_Houbetsu2_1.Text = ""
            Me.lbl_Houbetsu2_2.Text = ""
        Else
            Me.lbl_Houbetsu2_1.Text = "法：" + optionStyle.GetBasicInfo.GetLawNo(2)
            Me.lbl_Houbetsu2_2.Text = "法：" + optionStyle.GetBasicInfo.GetLawNo(2)
        End If
        If optionStyle.GetBasicInfo.GetLawNo(3).Equals("") Then
            Me.lbl_Houbetsu3_1.Text = ""
            Me.lbl_Houbetsu3_2.Text = ""
        Else
            Me.lbl_Houbetsu3_1.Text = "法：" + optionStyle.GetBasicInfo.GetLawNo(3)
            Me.lbl_Houbetsu3_2.Text = "法：" + optionStyle.GetBasicInfo.GetLawNo(3)
        End If

        'サービスリストの表示
        Dim index As Integer = 0
        Dim code As String = ""
        Dim serviceMaster As DataController = New DataController
        Dim serviceList As IList
        ' The style number selects the master code used for the lookup and the caption of the copy
        ' button. The same three groups (05/16/09 to 70, 06/17/10 to 60, 29/30/31 to 80) are
        ' repeated in CreateDetail and CheckData, so a new style has to be added in all three
        ' places; any other style leaves code empty.
        Select Case optionStyle.GetBasicInfo.GetStyleNo
            Case "05", "16", "09"
                code = "70"
                'ボタンの名前を変更
                Me.btn_Copy.Text = "前回算定した特別療養費を複写"
            Case "06", "17", "10"
                code = "60"
                Me.btn_Copy.Text = "前回算定した特定診療費を複写"
            Case "29", "30", "31"
                code = "80"
                Me.btn_Copy.Text = "前回算定した特別診療費を複写"
        End Select
        ' The master list is fetched for the invoice's service year-month, so the items offered
        ' depend on that month.
        serviceList = serviceMaster.GetMedicalServiceMaster(code, optionStyle.GetBasicInfo.GetServiceYmm)
        ' RowCount starts at the full list size and drops by one for each excluded item, while
        ' index counts only the rows that are filled. For example, 10 master items with 2 excluded
        ' leave 8 rows, filled at indexes 0 to 7.
        Me.spr_ServiceList.RowCount = serviceList.Count

        ' Exclusion identifiers come from ExcludeCondition for this style number, split on commas
        ' by SetExcludeCondition.
        Dim excludeConditionList As ArrayList = SetExcludeCondition(optionStyle.GetBasicInfo.GetStyleNo)

        For Each medical As MedicalCare In serviceList
            If IsExcludeCondition(medical.GetServiceItemCode, excludeConditionList) Then
                Me.spr_ServiceList.RowCount -= 1
            Else
                Me.spr_ServiceList.Rows.Item(index).Cells(0).Value = medical.GetServiceItemCode
                Me.spr_ServiceList.Rows.Item(index).Cells(1).Value = medical.GetServiceName
                ' Cell 2 holds the MedicalCare object itself; SelectMedicalCode reads it back from
                ' this cell when a service is chosen.
                Me.spr_ServiceList.Rows.Item(index).Cells(2).Value = medical
                index += 1
            End If
        Next
        ' The first service row is preselected so the select button always has a row to act on;
        ' with no rows the button is disabled instead.
        If Me.spr_ServiceList.Rows.Count > 0 Then
            Me.SelectServiceRow(0)
            Me.btn_Right.Enabled = True
            '一つも行がないときは、選択ボタンを使用不可とする
        Else
            Me.btn_Right.Enabled = False
        End If

        '特定診療費情報の有無
        detailList = Me.optionStyle.GetSpecificConsultationList()

        '特定診療費情報の表示
        ShowTokuteiList()

        ' Clears the input panel. It must run after ShowTokuteiList, because with enable False it
        ' sets the wound name box from IsTokutei, which counts the grid rows just drawn.
        SetEnableInputControll(False)

        ' Resets the edit flags and seqNo, and enables the add button only when the grid already
        ' has rows.
        SetDefaultMode()

        ' Copy availability follows the style's copy-source flag; reference mode below turns it
        ' off regardless.
        If (Me.optionStyle.IsSpecificConsultationCopySource) Then
            Me.btn_Copy.Enabled = True
        Else
            Me.btn_Copy.Enabled = False
        End If
        ' In reference mode every editing button is disabled after the enabling done above, and
        ' Back is relabelled to close; Back still runs its restore path.
        If Me.currentMode = PageMode.Reference Then
            Me.icmb_Syobyomei.Enabled = False
            Me.btn_Right.Enabled = False
            Me.btn_Down.Enabled = False
            Me.btn_Up.Enabled = False
            Me.btn_RowDelete.Enabled = False
            Me.btn_Kakutei.Enabled = False
            Me.btn_Copy.Enabled = False
            Me.btn_Back.Text = "閉じる"
        Else
            Me.btn_Kakutei.Enabled = True
            Me.btn_Back.Text = "キャンセル"
        End If
        ' Header colours are set last, once inm_Days has its final enabled state.
        SetLabelColor()
    End Sub

    ''' <summary>
    ''' [前回算定した特別療養費を複写]ボタンのクリック処理
    ''' </summary>
    Private Sub btn_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Copy.Click
        ' Confirmation is asked only when there are rows that the copy would replace; an empty
        ' list is copied without a prompt.
        If Me.spr_TokuteiList.RowCount > 0 Then
            If MessageBoxViewer.ShowDialog("QKC021") = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        ' The style fills its own consultation list from the previous data; the grid is then
        ' rebuilt from it and the panel and flags reset, the same as after an add.
        Me.optionStyle.CopySpecificConsultationInvoice()
        Me.ShowTokuteiList()
        Me.SetEnableInputControll(False)

        Me.SetDefaultMode()
        Me.SetLifeInsuranceControll(False)
        SetLabelColor()
    End Sub

    ''' <summary>
    ''' [選択]ボタンのクリック処理
    ''' </summary>
    Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click
        Dim row As Int32
        'データ入力中、または傷病名選択済みの場合
        If Me.editting OrElse Me.IsSyobyomei Then
            ' Asks before discarding a half-entered row or a typed wound name; answering No keeps
            ' the current input untouched.
            If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            ' The panel is cleared before the new service is loaded, so no values from the
            ' abandoned entry carry over.
            Me.SetEnableInputControll(False)
        End If
        ' Uses the first selected row; selection is kept on a row by SelectServiceRow and the
        ' CellClick handler.
        row = spr_ServiceList.SelectedRows(0).Index
        ' Item "0035" with a care state code other than "24" or "25" shows warning WKW036, but
        ' selection continues after the message.
        If spr_ServiceList.Rows(row).Cells(0).Value.Equals("0035") AndAlso _
            Not optionStyle.GetBasicInfo.GetCareStateCode.Equals("24") AndAlso Not optionStyle.GetBasicInfo.GetCareStateCode.Equals("25") Then
            MessageBoxViewer.ShowDialog("WKW036")
        End If
        ' SelectMedicalCode enables the inputs and fills the labels; SetInsertMode then sets isNew
        ' and editting and zeroes seqNo, so the add button inserts a new row.
        Me.SelectMedicalCode(row)
        Me.SetInsertMode()

        ' Life insurance wiring runs after the identification label is filled, because
        ' SetLifeInsuranceControll only acts when that label is non-empty.
        Me.SetLifeInsuranceControll(True)
        SetLabelColor()
    End Sub


    ''' <summary>
    ''' Spex_ServiceListのダブルクリック処理
    ''' </summary>
    Private Sub spr_ServiceList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_ServiceList.CellDoubleClick
        ' A header cell gives RowIndex -1 and is ignored.
        If e.RowIndex <> -1 Then
            Me.spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True

            ' 参照時は選択ボタン禁止
            If Me.currentMode <> PageMode.Reference AndAlso Me.btn_Right.Enabled Then
                ' A double click reuses the select button's handler, but only when that button is
                ' usable; reference mode and an empty service list therefore do nothing.
                btn_Right_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' [行追加]ボタンのクリック処理
    ''' </summary>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click

        '行追加中または更新中でなく、スプレッドが満行であるか
        Try
            ' The limit of 99 rows applies only when adding, that is, in insert mode or with no
            ' edit open. Updating an existing row (editting and not isNew) is still allowed on a
            ' full list.
            If Me.isNew OrElse Not Me.editting Then
                If Me.spr_TokuteiList.RowCount = 99 Then
                    MessageBoxViewer.ShowDialog("WKN120")
                    Exit Sub
                End If
            End If
            ' Backgrounds go back to white first, so pink marks from an earlier failed check are
            ' cleared before CheckData marks new ones.
            SetControlBackColor(Color.White)
            ' CheckData throws on the first failed rule, which skips the write below and leaves
            ' the panel and flags as they were for correction.
            CheckData()
            '更新もしくは行挿入
            If Me.seqNo > 0 Then
                ' A seqNo above 0 means the row loaded by btn_Up_Click is being updated; 0 means a
                ' new row is appended.
                Me.optionStyle.UpdateConsultation(Me.CreateDetail)
            Else
                Me.optionStyle.AddConsultation(Me.CreateDetail)
            End If
            ' The grid is redrawn from the style's list, then the edited row is reselected using
            ' seqNo - 1 as the grid index (seqNo 3 selects row 2); a new row is the last one.
            Me.ShowTokuteiList()
            If Me.seqNo > 0 Then
                ' seqNo must be read here, before SetDefaultMode below resets it to 0.
                Me.SelectTokuteiRow(Me.seqNo - 1)
                Me.btn_RowDelete.Enabled = Me.IsMainTokutei(Me.seqNo - 1)
            Else
                Me.SelectTokuteiRow(Me.spr_TokuteiList.RowCount - 1)
                Me.btn_RowDelete.Enabled = Me.IsMainTokutei(Me.spr_TokuteiList.RowCount - 1)
            End If

            ' After a successful write the panel is cleared and the form returns to its idle
            ' state.
            Me.SetEnableInputControll(False)
            SetDefaultMode()
            SetLifeInsuranceControll(False)
            SetLabelColor()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 特定診療費詳細情報の作成処理
    ''' </summary>
    ''' <returns> 特定診療費詳細情報</returns>
    Public Function CreateDetail() As SpecificConsultation
        Try
            ' When no identification number is shown, the result carries only the seq no, the
            ' wound name and an empty MedicalCare, which gives a wound-name-only row.
            Dim consultation As New SpecificConsultation
            Dim medical As New MedicalCare
            If Not Me.lbl_ShikibetsuNo.Text.Equals(String.Empty) Then
                ' This local controller shadows the form's field and is used only for this lookup.
                Dim controller As New DataController
                Dim code As String = ""
                'コード作成
                Select Case optionStyle.GetBasicInfo.GetStyleNo
                    Case "05", "16", "09"
                        code = "70"
                    Case "06", "17", "10"
                        code = "60"
                    Case "29", "30", "31"
                        code = "80"
                End Select

                ' The master item is fetched again by code, identification number and service
                ' month rather than taken from the grid, so its unitage is the master value for
                ' that month.
                medical = controller.GetMedicalCare(code, Me.lbl_ShikibetsuNo.Text, optionStyle.GetBasicInfo.GetServiceYmm)
                consultation.SetIdentificationNo(medical.GetServiceItemCode)
                consultation.SetUnitage(medical.GetUnitage)
                ' The service unitage is count times unit, for example unit 100 and 5 days give
                ' 500.
                consultation.SetServiceCount(Convert.ToInt16(Me.inm_Days.Value))

                '単位数は、継続日数と単位数の積
                consultation.SetServiceUnitage(consultation.GetUnitage * consultation.GetServiceCount)
                ' Each public expense slot gets its count and a unitage of count times unit, for
                ' example unit 100 and slot 1 count 3 give 300; slots 2 and 3 below follow the
                ' same rule.
                consultation.SetPublicExpenseCount(Convert.ToInt16(Me.inm_TokuteiKouhi1.Value), 1)
                '公費対象単位数は、公費回数と単位数の積
                consultation.SetPublicExpenseServiceUnitage(consultation.GetPublicExpenseCount(1) * consultation.GetUnitage, 1)
                consultation.SetPublicExpenseCount(Convert.ToInt16(Me.inm_TokuteiKouhi2.Value), 2)
                '公費対象単位数は、公費回数と単位数の積
                consultation.SetPublicExpenseServiceUnitage(consultation.GetPublicExpenseCount(2) * consultation.GetUnitage, 2)
                consultation.SetPublicExpenseCount(Convert.ToInt16(Me.inm_TokuteiKouhi3.Value), 3)
                '公費対象単位数は、公費回数と単位数の積
                consultation.SetPublicExpenseServiceUnitage(consultation.GetPublicExpenseCount(3) * consultation.GetUnitage, 3)
                consultation.SetRecapitulation(Me.ied_Tekiyou.Text)
            End If
            ' seqNo is 0 in insert mode and the loaded row's number in update mode, which is what
            ' btn_Down_Click relies on when it chooses between update and add.
            consultation.SetSeqNo(seqNo)
            consultation.SetWoundName(Me.icmb_Syobyomei.Text)
            consultation.SetMedicalCare(medical)
            Return consultation
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Nothing is returned only after the error message has been shown.
        Return Nothing
    End Function

    ''' <summary>
    ''' [行更新]ボタンのクリック処理
    ''' </summary>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        Try
            ' Asks before discarding an open insert, an open edit or a typed wound name.
            If Me.isNew OrElse Me.editting OrElse Me.IsSyobyomei Then
                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' Cell 12 holds the SpecificConsultation itself (set in ShowTokuteiList); its seq no
            ' is kept in the form so that the later write targets the same row in the style.
            Me.seqNo = CType(Me.spr_TokuteiList.Rows(Me.spr_TokuteiList.SelectedRows(0).Index).Cells(12).Value, SpecificConsultation).GetSeqNo
            Dim consultation As SpecificConsultation = optionStyle.GetSpecificConsultation(seqNo)
            ' An empty identification number marks a wound-name-only row: only the wound name box
            ' is enabled, and the numeric inputs stay disabled and at zero.
            If consultation.GetIdentificationNo.Equals(String.Empty) Then
                SetEnableInputControll(False)
                Me.icmb_Syobyomei.Enabled = True
                Me.icmb_Syobyomei.Text = consultation.GetWoundName
            Else
                SetEnableInputControll(True)

                Me.icmb_Syobyomei.Text = consultation.GetWoundName
                Me.lbl_ShikibetsuNo.Text = consultation.GetIdentificationNo
                Me.lbl_ShikibetsuName.Text = consultation.GetMedicalCare.GetServiceName
                Me.lbl_KinkyuTani.Text = consultation.GetUnitage.ToString

                ' The numeric controls are filled through Text; assigning inm_Days raises its
                ' TextChanged handler, which mirrors the value only while LifeInsurance is
                ' non-zero.
                Me.inm_Days.Text = consultation.GetServiceCount
                Me.inm_TokuteiKouhi1.Text = consultation.GetPublicExpenseCount(1)
                Me.inm_TokuteiKouhi2.Text = consultation.GetPublicExpenseCount(2)
                Me.inm_TokuteiKouhi3.Text = consultation.GetPublicExpenseCount(3)
                Me.ied_Tekiyou.Text = consultation.GetRecapitulation
            End If

            ' The limit comment is rebuilt from the row's MedicalCare, in the same way as when a
            ' service is selected.
            CommentDisplay(consultation.GetMedicalCare)

            ' SetUpdateMode keeps the seqNo read above, whereas SetInsertMode would zero it.
            SetUpdateMode()

            SetLifeInsuranceControll(True)
            SetLabelColor()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 日数・単位数または公費単位数の入力処理
    ''' </summary>
    Private Sub inm_Days_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Days.TextChanged
        ' In the single-month life insurance case, the slot recorded in LifeInsurance mirrors the
        ' day count; for example, LifeInsurance 2 and 4 days make slot 2 show 4. A value of 0 does
        ' nothing.
        If IsLifeInsurance() Then
            Select Case LifeInsurance
                Case 1
                    Me.inm_TokuteiKouhi1.Text = inm_Days.Text
                Case 2
                    Me.inm_TokuteiKouhi2.Text = inm_Days.Text
                Case 3
                    Me.inm_TokuteiKouhi3.Text = inm_Days.Text
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' spr_TokuteiListのダブルクリック処理
    ''' </summary>
    Private Sub spr_TokuteiList_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_TokuteiList.CellDoubleClick
        ' Header double clicks are ignored; otherwise the row's first cell is selected and the
        ' update button's handler runs if that button is enabled and the form is not in reference
        ' mode.
        If e.RowIndex <> -1 Then
            Me.spr_TokuteiList.Rows(e.RowIndex).Cells(0).Selected = True

            ' 参照時は更新行ボタン禁止
            If Me.currentMode <> PageMode.Reference AndAlso Me.btn_Up.Enabled Then
                btn_Up_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' spr_TokuteiListの行クリック処理
    ''' </summary>
    Private Sub spr_TokuteiList_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_TokuteiList.CellClick
        'クリックしたときに現在スプレッド上にいる行の情報が消えるのを避ける
        If e.RowIndex <> -1 Then
            '入力中ならかつ、キャンセル
            Me.spr_TokuteiList.Rows(e.RowIndex).Cells(0).Selected = True
            ' While editing, clicking another row asks whether to discard. Yes resets the panel
            ' and selects the clicked row; No leaves the edit open, although the clicked cell is
            ' already selected.
            If Me.editting = True Then
                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                    Me.SetEnableInputControll(False)
                    Me.SetDefaultMode()
                    Me.SetLifeInsuranceControll(False)
                    Me.spr_TokuteiList.ClearSelection()
                    Me.spr_TokuteiList.Rows.Item(e.RowIndex).Selected = True
                    Me.spr_TokuteiList.Rows.Item(e.RowIndex).Cells(0).Selected = True
                    ' The delete button follows IsMainTokutei for the clicked row, the same rule
                    ' used when the selection changes.
                    Me.btn_RowDelete.Enabled = Me.IsMainTokutei(e.RowIndex)
                    SetLabelColor()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' spr_TokuteiListの行選択時処理
    ''' </summary>
    Public Sub spr_TokuteiList_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles spr_TokuteiList.SelectionChanged
        ' The delete button tracks the selection only outside reference mode and while no insert
        ' or edit is open; during edits the mode methods set it.
        If Me.spr_TokuteiList.RowCount > 0 Then
            If Me.currentMode <> PageMode.Reference Then
                If Not Me.isNew AndAlso Not Me.editting Then
                    If Me.spr_TokuteiList.SelectedRows.Count > 0 Then
                        Dim index As Integer = Me.spr_TokuteiList.SelectedRows(0).Index
                        Me.btn_RowDelete.Enabled = Me.IsMainTokutei(index)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' [行削除]のクリック処理
    ''' </summary>
    Private Sub btn_RowDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RowDelete.Click
        ' Nothing is removed unless the user confirms.
        If MessageBoxViewer.ShowDialog("QKC003") = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        '特定診療費情報が存在する場合
        If Me.spr_TokuteiList.RowCount >= 1 AndAlso Me.spr_TokuteiList.SelectedRows(0).Index >= 0 Then
            ' The SpecificConsultation object stored in cell 12 is handed to the style to identify
            ' the row to remove.
            Me.optionStyle.RemoveConsultation(Me.spr_TokuteiList.Rows(Me.spr_TokuteiList.SelectedRows(0).Index).Cells(12).Value)

            '特定診療費情報の再表示
            Me.ShowTokuteiList()

            '特定診療費情報が存在する場合
            If Me.spr_TokuteiList.Rows.Count > 0 Then
                ' After the redraw the first row is selected, so the buttons act on an existing
                ' row.
                SelectTokuteiRow(0)      '０行目を選択
            End If

            ' The panel is cleared so no values from the deleted row remain in the inputs.
            Me.SetEnableInputControll(False)
        End If

    End Sub

    ''' <summary>
    ''' [確定]ボタンのクリック処理
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        ' 参照状態で閉じるボタンを押すと廃棄
        Try
            ' If the master reference window is open, it is disposed once the user agrees to drop
            ' unsaved input (QKC002) or if none is open; without that window, unsaved input is
            ' confirmed with QKC029. Unsaved panel input is not written in either case.
            If sansyouFormMode IsNot Nothing Then
                If Me.isNew OrElse Me.editting Then
                    If MessageBoxViewer.ShowDialog("QKC002") = DialogResult.Yes Then
                        sansyouFormMode.Dispose()
                    Else
                        Exit Sub
                    End If
                Else
                    sansyouFormMode.Dispose()
                End If
            Else
                If Me.isNew OrElse Me.editting Then
                    If MessageBoxViewer.ShowDialog("QKC029") = Windows.Forms.DialogResult.No Then
                        Exit Sub
                    End If
                End If
            End If

            '取引金額合計（特定診療費以外の保険）
            Me.optionStyle.CalcTradingVolumeTotal(2)

            ' Reached only after CalcTradingVolumeTotal(2) succeeds; an InvoiceException from it
            ' skips Close and shows a warning, leaving the form open.
            Me.Close()
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' [戻る]ボタンのクリック処理
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        ' Uses the same prompt structure as confirm, but asks QKC002 in both branches before
        ' discarding.
        If sansyouFormMode IsNot Nothing Then
            If Me.isNew OrElse Me.editting Then
                If MessageBoxViewer.ShowDialog("QKC002") = DialogResult.Yes Then
                    sansyouFormMode.Dispose()
                Else
                    Exit Sub
                End If
            Else
                sansyouFormMode.Dispose()
            End If
        Else
            If Me.isNew OrElse Me.editting Then
                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        '既に登録されている特定診療費情報詳細を削除
        Me.optionStyle.RemoveAllConsultation()
        '起動時の特定診療費情報を再登録
        If Me.detailList.Count > 0 Then
            ' The style is emptied, then each entry kept in detailList since Load is added back in
            ' order, which undoes the adds, updates, deletes and copies made during this session.
            For Each consultation As SpecificConsultation In Me.detailList
                Me.optionStyle.AddConsultation(consultation)
            Next
        End If
        ' The caller reads this flag through IsCancel after the dialog closes.
        Me.cancelFlag = True
        Me.Close()
    End Sub
#End Region

#Region "IStyleInvoiceImplメソッド"

    ''' <summary>
    ''' 特定診療費情報の表示
    ''' </summary>
    Private Sub ShowTokuteiList()
        '行数クリア
        Me.spr_TokuteiList.RowCount = 0
        ' The grid is always rebuilt from the style's list, so grid row n is list entry n.
        Dim specificConsultationList As System.Collections.IList = Me.optionStyle.GetSpecificConsultationList
        Dim index As Integer = 0

        'データをスプレッドに登録
        Me.spr_TokuteiList.RowCount = specificConsultationList.Count
        ' Column layout: 0 wound name, 1 identification number, 2 unit, 3 count, 4 service
        ' unitage, 5 to 10 the count and unitage pairs for slots 1 to 3, 11 summary, 12 the object
        ' itself. IsMainTokutei reads column 1 and the handlers read column 12.
        For Each consultation As SpecificConsultation In specificConsultationList
            Me.spr_TokuteiList.Rows.Item(index).Cells(0).Value = consultation.GetWoundName
            Me.spr_TokuteiList.Rows.Item(index).Cells(1).Value = consultation.GetIdentificationNo
            Me.spr_TokuteiList.Rows.Item(index).Cells(2).Value = consultation.GetUnitage
            Me.spr_TokuteiList.Rows.Item(index).Cells(3).Value = consultation.GetServiceCount
            Me.spr_TokuteiList.Rows.Item(index).Cells(4).Value = consultation.GetServiceUnitage
            Me.spr_TokuteiList.Rows.Item(index).Cells(5).Value = consultation.GetPublicExpenseCount(1)
            Me.spr_TokuteiList.Rows.Item(index).Cells(6).Value = consultation.GetPublicExpenseServiceUnitage(1)
            Me.spr_TokuteiList.Rows.Item(index).Cells(7).Value = consultation.GetPublicExpenseCount(2)
            Me.spr_TokuteiList.Rows.Item(index).Cells(8).Value = consultation.GetPublicExpenseServiceUnitage(2)
            Me.spr_TokuteiList.Rows.Item(index).Cells(9).Value = consultation.GetPublicExpenseCount(3)
            Me.spr_TokuteiList.Rows.Item(index).Cells(10).Value = consultation.GetPublicExpenseServiceUnitage(3)
            Me.spr_TokuteiList.Rows.Item(index).Cells(11).Value = consultation.GetRecapitulation
            Me.spr_TokuteiList.Rows.Item(index).Cells(12).Value = consultation
            index += 1
        Next

        '特定診療費情報が存在する場合
        If Me.spr_TokuteiList.Rows.Count > 0 Then
            ' Selecting row 0 can raise SelectionChanged, which also sets the delete button, but
            ' the explicit assignment below decides its final state.
            SelectTokuteiRow(0)                    '０行目を選択

            Me.icmb_Syobyomei.Enabled = True         '傷病名を入力可に
            Me.btn_Up.Enabled = True
            Me.btn_Down.Enabled = True
            Me.btn_RowDelete.Enabled = Me.IsMainTokutei(0)

        Else
            Me.icmb_Syobyomei.Enabled = False        '傷病名を入力不可
            Me.btn_Up.Enabled = False
            Me.btn_Down.Enabled = False
            Me.btn_RowDelete.Enabled = False
        End If
        ' "##0" always prints at least one digit, so an empty list shows "0 件" and twelve rows
        ' show "12 件".
        Me.lbl_Number.Text = specificConsultationList.Count.ToString("##0") + " 件"
    End Sub

    ''' <summary>
    ''' ヘッダーコントロールの設定処理
    ''' </summary>
    Private Sub SetDisplayHeader()
        ' ヘッダーに表示する情報を設定
        Dim info As BasicInfo = Me.optionStyle.GetBasicInfo
        ' Reads optionStyle, which ShowDialog sets just before calling this.
        Me.ctrl_Title.SetProvisionMonth(info.GetServiceYmm)
        Me.ctrl_Title.SetUserName(info.GetName)
        Me.ctrl_Title.SetStyleName(Me.optionStyle.GetIdentificationNo.GetStyleName)
        Me.ctrl_Title.SetYkgjtikbn(info.GetCareStateName)
        Me.ctrl_Title.SetYkgjtiYmd(info.GetUserInsuranceStartYmd, info.GetUserInsuranceEndYmd)
    End Sub

#End Region

#Region "メンバ関数"

    ''' <summary>
    ''' 初期時のコントロール設定処理
    ''' </summary>
    Private Sub SetDefaultMode()
        'コントロールの背景色
        SetControlBackColor(Color.White)

        ' With an empty list the add button stays disabled until a service is selected, because
        ' SetInsertMode enables it.
        Me.btn_Down.Enabled = Me.IsTokutei

        '状態フラグ
        Me.editting = False
        Me.isNew = False
        ' Zeroing seqNo makes the next write an add rather than an update.
        Me.seqNo = 0
    End Sub

    ''' <summary>
    ''' 挿入処理時のコントロール設定処理
    ''' </summary>
    Private Sub SetInsertMode()
        'コントロールの背景色
        SetControlBackColor(Color.White)

        ' Delete is disabled for the whole insert, so the list cannot change under an open entry.
        Me.btn_Down.Enabled = True
        Me.btn_RowDelete.Enabled = False
        'フラグ
        Me.editting = True
        Me.isNew = True
        Me.seqNo = 0

    End Sub

    ''' <summary>
    ''' 更新処理時のコントロール設定処理
    ''' </summary>
    Private Sub SetUpdateMode()
        'コントロールの背景色
        SetControlBackColor(Color.White)

        Me.btn_Down.Enabled = True
        Me.btn_RowDelete.Enabled = False
        ' Focus moves to the wound name box. seqNo is left as btn_Up_Click set it, so the later
        ' write updates that row.
        Me.icmb_Syobyomei.Focus()
        '状態フラグ
        Me.editting = True
        Me.isNew = False

    End Sub


    ''' <summary>
    ''' 入力コントロールの制限処理
    ''' </summary>
    ''' <param name="enable">使用フラグ(使用可:True 使用不可:False)</param>
    Private Sub SetEnableInputControll(ByVal enable As Boolean)
        ' The wound name box is emptied on every call; SetWoundNameList at the end refills it only
        ' when the box ends up enabled, which keeps its items from being duplicated.
        Me.icmb_Syobyomei.Clear()
        Me.icmb_Syobyomei.Text = ""
        Me.icmb_Syobyomei.Enabled = enable

        Me.inm_Days.Enabled = enable
        Me.lbl_Comment.Text = String.Empty
        Me.ied_Tekiyou.Enabled = enable

        ' The first total info's service kind code selects the public expense service list; items
        ' 0, 1 and 2 are read as slots 1, 2 and 3, so the code expects at least three entries.
        Dim total As TotalInfo = CType(Me.optionStyle.GetTotalInfoList.Item(0), TotalInfo)
        Dim publicExpenseServiceList As IList
        publicExpenseServiceList = Me.optionStyle.GetUsePublicExpenseServiceList(total.GetServiceKindCode)
        Dim pubEx1 As PublicExpenseService
        Dim pubEx2 As PublicExpenseService
        Dim pubEx3 As PublicExpenseService
        pubEx1 = CType(publicExpenseServiceList.Item(0), PublicExpenseService)
        pubEx2 = CType(publicExpenseServiceList.Item(1), PublicExpenseService)
        pubEx3 = CType(publicExpenseServiceList.Item(2), PublicExpenseService)

        ' When enabling, a slot becomes editable only when its law number is non-empty and its
        ' public expense service is marked specific medical; a law number without that mark still
        ' leaves the slot disabled.
        If enable Then
            '公費法別設定の可否をチェック
            If optionStyle.GetBasicInfo.GetLawNo(1).Equals(String.Empty) Then
                Me.inm_TokuteiKouhi1.Enabled = False
            Else
                Me.inm_TokuteiKouhi1.Enabled = True
            End If
            If Not pubEx1.IsSpecificMedical Then
                Me.inm_TokuteiKouhi1.Enabled = False
            End If
            If optionStyle.GetBasicInfo.GetLawNo(2).Equals(String.Empty) Then
                Me.inm_TokuteiKouhi2.Enabled = False
            Else
                Me.inm_TokuteiKouhi2.Enabled = True
            End If
            If Not pubEx2.IsSpecificMedical Then
                Me.inm_TokuteiKouhi2.Enabled = False
            End If
            If optionStyle.GetBasicInfo.GetLawNo(3).Equals(String.Empty) Then
                Me.inm_TokuteiKouhi3.Enabled = False
            Else
                Me.inm_TokuteiKouhi3.Enabled = True
            End If
            If Not pubEx3.IsSpecificMedical Then
                Me.inm_TokuteiKouhi3.Enabled = False
            End If
        Else
            ' When disabling, the wound name box stays enabled while the grid has rows, so a
            ' wound-name-only row can still be typed. The labels are cleared and every count goes
            ' back to "0".
            Me.icmb_Syobyomei.Enabled = Me.IsTokutei
            Me.lbl_ShikibetsuNo.Text = String.Empty
            Me.lbl_ShikibetsuName.Text = String.Empty
            Me.lbl_KinkyuTani.Text = String.Empty

            Me.inm_Days.Text = "0"
            Me.inm_TokuteiKouhi1.Text = "0"
            Me.inm_TokuteiKouhi2.Text = "0"
            Me.inm_TokuteiKouhi3.Text = "0"
            Me.ied_Tekiyou.Text = String.Empty

            Me.inm_TokuteiKouhi1.Enabled = enable
            Me.inm_TokuteiKouhi2.Enabled = enable
            Me.inm_TokuteiKouhi3.Enabled = enable
        End If

        ' The wound name choices are loaded only when the box ends up enabled.
        If Me.icmb_Syobyomei.Enabled.Equals(True) Then
            SetWoundNameList()
        End If


    End Sub

    ''' <summary>
    ''' 生命保険に関するコントロールの設定処理
    ''' </summary>
    Private Sub SetLifeInsuranceControll(ByVal enable As Boolean)
        ' Plain And evaluates both operands. Locking applies only with enable True, a filled
        ' identification label and single-month life insurance; each slot whose law number is "12"
        ' or "54" is disabled and tinted green, and LifeInsurance keeps the last matching slot (3
        ' over 2 over 1).
        If enable And Not Me.lbl_ShikibetsuNo.Text.Equals(String.Empty) Then
            If IsLifeInsurance() Then
                If optionStyle.GetBasicInfo.GetLawNo(1).Equals("12") OrElse optionStyle.GetBasicInfo.GetLawNo(1).Equals("54") Then
                    Me.inm_TokuteiKouhi1.Enabled = False
                    Me.inm_TokuteiKouhi1.DisabledBackColor = Color.FromArgb(&HC0, &HFF, &HC0)
                    LifeInsurance = 1
                End If

                If optionStyle.GetBasicInfo.GetLawNo(2).Equals("12") OrElse optionStyle.GetBasicInfo.GetLawNo(2).Equals("54") Then
                    Me.inm_TokuteiKouhi2.Enabled = False
                    Me.inm_TokuteiKouhi2.DisabledBackColor = Color.FromArgb(&HC0, &HFF, &HC0)
                    LifeInsurance = 2
                End If

                If optionStyle.GetBasicInfo.GetLawNo(3).Equals("12") OrElse optionStyle.GetBasicInfo.GetLawNo(3).Equals("54") Then
                    Me.inm_TokuteiKouhi3.Enabled = False
                    Me.inm_TokuteiKouhi3.DisabledBackColor = Color.FromArgb(&HC0, &HFF, &HC0)
                    LifeInsurance = 3
                End If
            End If
        Else
            ' Otherwise the silver disabled colour is restored and LifeInsurance is set to 0,
            ' which stops inm_Days_TextChanged from mirroring.
            Me.inm_TokuteiKouhi1.DisabledBackColor = Color.Silver
            Me.inm_TokuteiKouhi2.DisabledBackColor = Color.Silver
            Me.inm_TokuteiKouhi3.DisabledBackColor = Color.Silver
            LifeInsurance = 0
        End If
    End Sub

    Private Sub SetWoundNameList()
        ' Items are appended without clearing; the only caller clears the box first.
        Dim woundNameList As IList = Me.optionStyle.GetWoundNameList
        For Each woundName As String In woundNameList
            Me.icmb_Syobyomei.Items.Add(woundName)
        Next
    End Sub

    ''' <summary>
    ''' コントロールの背景色設定処理
    ''' </summary>
    Private Sub SetControlBackColor(ByVal newColor As Color)
        ' Used with white to clear the pink marks that the check helpers leave on failure.
        Me.icmb_Syobyomei.BackColor = newColor
        Me.inm_Days.BackColor = newColor
        Me.inm_TokuteiKouhi1.BackColor = newColor
        Me.inm_TokuteiKouhi2.BackColor = newColor
        Me.inm_TokuteiKouhi3.BackColor = newColor
        Me.ied_Tekiyou.BackColor = newColor
    End Sub

    ''' <summary>
    ''' 識別番号の選択処理
    ''' </summary>
    ''' <param name="activeRow">選択行</param>
    Private Sub SelectMedicalCode(ByVal activeRow As Integer)
        ' Does nothing on an empty grid or a negative row index.
        If Me.spr_ServiceList.RowCount < 1 OrElse activeRow < 0 Then
            Exit Sub
        End If
        Dim medical As MedicalCare = CType(Me.spr_ServiceList.Rows(activeRow).Cells(2).Value, MedicalCare)
        Me.SetEnableInputControll(True)
        Me.lbl_ShikibetsuNo.Text = medical.GetServiceItemCode
        Me.lbl_ShikibetsuName.Text = medical.GetServiceName
        ' "###,###" groups thousands, so 1234 shows as "1,234", while a unitage of 0 gives an
        ' empty label.
        Me.lbl_KinkyuTani.Text = medical.GetUnitage.ToString("###,###")
        CommentDisplay(medical)

    End Sub

    ''' <summary>
    ''' サービス情報の行選択処理
    ''' </summary>
    ''' <param name="rowIndex">選択対象の行インデックス</param>
    Private Sub SelectServiceRow(ByVal rowIndex As Integer)
        ' Clearing first leaves exactly one selected row, which btn_Right_Click reads as
        ' SelectedRows(0).
        Me.spr_ServiceList.ClearSelection()
        Me.spr_ServiceList.Rows(rowIndex).Selected = True
        Me.spr_ServiceList.Rows(rowIndex).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' 特定診療費情報の行選択処理
    ''' </summary>
    ''' <param name="rowIndex">選択対象の行インデックス</param>
    Private Sub SelectTokuteiRow(ByVal rowIndex As Integer)
        ' The same single-selection rule is applied to the detail grid, whose first selected row
        ' the update and delete handlers read.
        Me.spr_TokuteiList.ClearSelection()
        Me.spr_TokuteiList.Rows(rowIndex).Selected = True
        Me.spr_TokuteiList.Rows(rowIndex).Cells(0).Selected = True
    End Sub

    ''' <summary>
    ''' 入力されたコントロール内のデータチェック処理
    ''' </summary>
    Private Sub CheckData()
        ' The wound name is checked first for length (over 50 characters fails with WKW040); each
        ' later rule throws on failure, so only the first problem is reported.
        CheckDigitNumber(Me.icmb_Syobyomei)

        ' A wound-name-only row needs just a non-blank wound name, and all the numeric rules below
        ' are skipped.
        If lbl_ShikibetsuNo.Text.Equals(String.Empty) Then
            CheckRequire(icmb_Syobyomei)
            Exit Sub
        End If

        '必須チェック
        UIDataValidator.CheckRequire(Me.inm_Days)

        Dim controller As New DataController
        Dim code As String = ""
        Dim medical As MedicalCare
        'コード作成
        Select Case optionStyle.GetBasicInfo.GetStyleNo
            Case "05", "16", "09"
                code = "70"
            Case "06", "17", "10"
                code = "60"
            Case "29", "30", "31"
                code = "80"
        End Select
        ' The master item is fetched again to read its calc period, limit count and remarks
        ' condition for the rules below.
        medical = controller.GetMedicalCare(code, Me.lbl_ShikibetsuNo.Text, optionStyle.GetBasicInfo.GetServiceYmm)

        '制限回数超過チェック
        If medical.GetCalcPriod.Equals("01") Then
            ' Only items whose calc period is "01" compare the day count with the master limit
            ' count.
            UIDataValidator.CheckLowerThan(inm_Days, medical.GetLimitCount, "WKN042")
        End If

        '制限回数と公費回数の比較チェック
        UIDataValidator.CheckLowerThan(inm_TokuteiKouhi1, inm_Days, "WKN048")
        UIDataValidator.CheckLowerThan(inm_TokuteiKouhi2, inm_Days, "WKN048")
        UIDataValidator.CheckLowerThan(inm_TokuteiKouhi3, inm_Days, "WKN048")

        ' For multi-month life insurance, the slots whose law number is "12" or "54" must not all
        ' be zero and must add up to the day count.
        If IsLifeInsurances() Then
            CheckLifeInsurance(Me.inm_Days, Me.inm_TokuteiKouhi1, Me.inm_TokuteiKouhi2, Me.inm_TokuteiKouhi3, optionStyle.GetBasicInfo)
        End If

        ' A summary entry is required whenever the master item has a remarks condition.
        If Not medical.GetRemarksCondition.Equals(String.Empty) Then
            '必須チェック
            UIDataValidator.CheckRequire(Me.ied_Tekiyou)
        End If

        ' Another row (a different seq no) with the same wound name and the same identification
        ' number fails with WKN085. For example, with row 1 holding wound "A" and id "X", entering
        ' "A" with "X" fails, while "B" with "X" passes; the row being updated is skipped by its
        ' seq no.
        Dim consultationList As IList = Me.optionStyle.GetSpecificConsultationList
        For i As Integer = 0 To consultationList.Count - 1
            Dim consultation As SpecificConsultation = CType(consultationList.Item(i), SpecificConsultation)
            If Not consultation.GetSeqNo.Equals(Me.seqNo) AndAlso consultation.GetWoundName.Equals(Me.icmb_Syobyomei.Text) Then
                CheckCorrelation(Me.icmb_Syobyomei, Me.lbl_ShikibetsuNo, consultation.GetIdentificationNo)
            End If
        Next
    End Sub
#End Region

#Region "その他のメソッド"

    Private Sub CommentDisplay(ByVal medical As MedicalCare)
        ' An empty calc period leaves the comment as it was (cleared by SetEnableInputControll).
        ' Periods 2 to 7 use the controller's period name, 8 shows nothing, 16 shows six times the
        ' limit (limit 2 gives "12回"), and any other value shows the plain limit.
        If Not medical.GetCalcPriod.Equals(String.Empty) Then
            Dim controller As DataController = New DataController
            Select Case CInt(medical.GetCalcPriod)
                Case 2 To 7
                    Me.lbl_Comment.Text = "→※" + controller.GetCalcPriods(medical.GetCalcPriod).GetName + " " + medical.GetLimitCount().ToString + "回"
                Case 8
                    Me.lbl_Comment.Text = String.Empty
                Case 16
                    Me.lbl_Comment.Text = "→※制限回数 " + (medical.GetLimitCount() * 6).ToString + "回"
                Case Else
                    Me.lbl_Comment.Text = "→※制限回数 " + medical.GetLimitCount().ToString + "回"
            End Select
        End If
    End Sub

    ''' <summary>
    ''' 傷病名が存在するか判定するメソッド
    ''' </summary>
    ''' <returns>傷病名入力あり:True 傷病名入力なし:False</returns>
    Public Function IsSyobyomei() As Boolean
        ' Only an empty string counts as no wound name; text made of spaces counts as present.
        If Me.icmb_Syobyomei.Text.Equals(String.Empty) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 特定診療費情報が存在するか判定するメソッド
    ''' </summary>
    ''' <returns>特定診療費あり:True 特定診療費なし:False</returns>
    Public Function IsTokutei() As Boolean
        ' Counts grid rows, so it reflects the last ShowTokuteiList rather than the style's list
        ' directly.
        If Me.spr_TokuteiList.Rows.Count > 0 Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' 主傷病かを判定するメソッド
    ''' </summary>
    ''' <param name="index"></param>
    ''' <returns></returns>
    Private Function IsMainTokutei(ByVal index As Integer) As Boolean
        ' True for the last row, or when the next row has a non-empty identification number; False
        ' when the next row is a wound-name-only row or the grid is empty. For rows [id X, empty,
        ' id Y], index 0 gives False, and indexes 1 and 2 give True.
        If Me.spr_TokuteiList.RowCount <> 0 Then
            If Me.spr_TokuteiList.RowCount = (index + 1) Then
                Return True
            Else
                If Me.spr_TokuteiList.Rows(index + 1).Cells(1).Value.ToString.Equals(String.Empty) Then
                    Return False
                Else
                    Return True
                End If
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' 生命保険ならばTrueを返す
    ''' </summary>
    ''' <returns>生命保険対象ならTrue、対象でないならFalseを返す</returns>
    Public Function IsLifeInsurance() As Boolean
        ' Single-month life insurance: the user is flagged and the basic info is not multi-month;
        ' this is never true at the same time as IsLifeInsurances.
        If Me.optionStyle.GetBasicInfo.GetUser.IsLifeInsurance Then
            If Not Me.optionStyle.GetBasicInfo.IsLifeInsuranceMore Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' 生命保険複数月ならばTrueを返す
    ''' </summary>
    ''' <returns>生命保険複数月ならTrue、単数月ならFalseを返す</returns>
    Public Function IsLifeInsurances() As Boolean
        ' Multi-month life insurance: the user is flagged and the basic info is multi-month;
        ' CheckData uses this to run CheckLifeInsurance.
        If Me.optionStyle.GetBasicInfo.GetUser.IsLifeInsurance Then
            If Me.optionStyle.GetBasicInfo.IsLifeInsuranceMore Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' 生命保険の入力処理
    ''' </summary>
    ''' <param name="restriction">制限数</param>
    ''' <param name="publicExpense1">公費１対象回数</param>
    ''' <param name="publicExpense2">公費２対象回数</param>
    ''' <param name="publicExpense3">公費３対象回数</param>
    ''' <param name="basicInfo">請求基本情報</param>
    Public Shared Sub CheckLifeInsurance(ByVal restriction As CustomControl.CustomNumber, ByVal publicExpense1 As CustomControl.CustomNumber,
                             ByVal publicExpense2 As CustomControl.CustomNumber, ByVal publicExpense3 As CustomControl.CustomNumber,
                              ByVal basicInfo As BasicInfo)
        ' Three law number patterns are checked: slots 1 and 2 but not 3, slots 2 and 3 but not 1,
        ' and all three. A single matching slot, or slots 1 and 3 only, checks nothing. For
        ' example, law numbers 12, 54 and empty require slots 1 and 2 to not both be zero and to
        ' add up to the day count.
        If basicInfo.GetLawNo(1).Equals("12") OrElse basicInfo.GetLawNo(1).Equals("54") Then
            If basicInfo.GetLawNo(2).Equals("12") OrElse basicInfo.GetLawNo(2).Equals("54") Then
                If Not basicInfo.GetLawNo(3).Equals("12") AndAlso Not basicInfo.GetLawNo(3).Equals("54") Then
                    CheckRequire(publicExpense1, publicExpense2)
                    CheckTotal(publicExpense1, publicExpense2, restriction)
                End If
            End If
        End If
        If Not basicInfo.GetLawNo(1).Equals("12") AndAlso Not basicInfo.GetLawNo(1).Equals("54") Then
            If basicInfo.GetLawNo(2).Equals("12") OrElse basicInfo.GetLawNo(2).Equals("54") Then
                If basicInfo.GetLawNo(3).Equals("12") OrElse basicInfo.GetLawNo(3).Equals("54") Then
                    CheckRequire(publicExpense2, publicExpense3)
                    CheckTotal(publicExpense2, publicExpense3, restriction)
                End If
            End If
        End If
        If basicInfo.GetLawNo(1).Equals("12") OrElse basicInfo.GetLawNo(1).Equals("54") Then
            If basicInfo.GetLawNo(2).Equals("12") OrElse basicInfo.GetLawNo(2).Equals("54") Then
                If basicInfo.GetLawNo(3).Equals("12") OrElse basicInfo.GetLawNo(3).Equals("54") Then
                    CheckRequire(publicExpense1, publicExpense2, publicExpense3)
                    CheckTotal(publicExpense1, publicExpense2, publicExpense3, restriction)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 桁数チェック
    ''' </summary>
    ''' <param name="comboBox">コンボボックス名称、ミニロジックの傷病名称</param>
    Public Shared Sub CheckDigitNumber(ByVal comboBox As CustomControl.CustomComboBox)
        ' Lengths up to 50 pass and reset the box to white.
        If comboBox.Text.Length > 50 Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKW040", comboBox)
        End If
        comboBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 必須チェック
    ''' </summary>
    ''' <param name="comboBox">空白文字列</param>
    Public Shared Sub CheckRequire(ByVal comboBox As CustomControl.CustomComboBox)
        ' The text is trimmed in place, so the stored wound name loses its surrounding spaces even
        ' when the check passes.
        comboBox.Text = comboBox.Text.Trim
        If comboBox.Text.Equals(String.Empty) Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN001", comboBox)
        End If
        comboBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 主傷病関連性チェック
    ''' </summary>
    ''' <param name="comboBox">傷病名称</param>
    ''' <param name="labelBox">識別番号</param>
    ''' <param name="labelCode">特定診療費リスト集合の識別番号</param>
    Public Shared Sub CheckCorrelation(ByVal comboBox As CustomControl.CustomComboBox, ByVal labelBox As Label, ByVal labelCode As String)
        ' Fails when the other row's identification number equals the one now shown; the caller
        ' has already matched the wound name.
        If labelCode.Equals(labelBox.Text) Then
            comboBox.BackColor = Color.Pink
            Throw New InvalidDataException("WKN085", comboBox)
        End If
        comboBox.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 必須チェック
    ''' </summary>
    ''' <param name="numberBox1">数値コントロール1</param>
    ''' <param name="numberBox2">数値コントロール2</param>
    Public Shared Sub CheckRequire(ByVal numberBox1 As CustomControl.CustomNumber, ByVal numberBox2 As CustomControl.CustomNumber)
        ' Fails only when both counts are zero. No control is passed to the exception, so handlers
        ' show the message without moving focus.
        If Convert.ToInt32(numberBox1.Value).Equals(0) AndAlso Convert.ToInt32(numberBox2.Value).Equals(0) Then
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            Throw New InvalidDataException("WKN001")
        End If
        numberBox1.BackColor = Color.White
        numberBox2.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 必須チェック
    ''' </summary>
    ''' <param name="numberBox1">数値コントロール1</param>
    ''' <param name="numberBox2">数値コントロール2</param>
    ''' <param name="numberBox3">数値コントロール3</param>
    Public Shared Sub CheckRequire(ByVal numberBox1 As CustomControl.CustomNumber, ByVal numberBox2 As CustomControl.CustomNumber, ByVal numberBox3 As CustomControl.CustomNumber)
        ' The three-box form fails only when all three counts are zero.
        If Convert.ToInt32(numberBox1.Value).Equals(0) AndAlso Convert.ToInt32(numberBox2.Value).Equals(0) AndAlso Convert.ToInt32(numberBox3.Value).Equals(0) Then
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            numberBox3.BackColor = Color.Pink
            Throw New InvalidDataException("WKN001")
        End If
        numberBox1.BackColor = Color.White
        numberBox2.BackColor = Color.White
        numberBox3.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 合計チェック
    ''' </summary>
    ''' <param name="numberBox1">数値コントロール1</param>
    ''' <param name="numberBox2">数値コントロール2</param>
    ''' <param name="numberBox3">数値コントロール3</param>
    Public Shared Sub CheckTotal(ByVal numberBox1 As CustomControl.CustomNumber, ByVal numberBox2 As CustomControl.CustomNumber, ByVal numberBox3 As CustomControl.CustomNumber)
        ' The third box is the target: 2 + 3 against 5 passes, while 2 + 2 against 5 fails and
        ' marks only the first two boxes pink.
        If Convert.ToInt32(numberBox1.Value) + Convert.ToInt32(numberBox2.Value) <> Convert.ToInt32(numberBox3.Value) Then
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            Throw New InvalidDataException("WKW037")
        End If
        numberBox1.BackColor = Color.White
        numberBox2.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 合計チェック
    ''' </summary>
    ''' <param name="numberBox1">数値コントロール1</param>
    ''' <param name="numberBox2">数値コントロール2</param>
    ''' <param name="numberBox3">数値コントロール3</param>
    ''' <param name="numberBox4">数値コントロール4</param>
    Public Shared Sub CheckTotal(ByVal numberBox1 As CustomControl.CustomNumber, ByVal numberBox2 As CustomControl.CustomNumber, ByVal numberBox3 As CustomControl.CustomNumber, ByVal numberBox4 As CustomControl.CustomNumber)
        ' The fourth box is the target: 1 + 2 + 2 against 5 passes, and a failure marks only the
        ' three addends pink.
        If Convert.ToInt32(numberBox1.Value) + Convert.ToInt32(numberBox2.Value) + Convert.ToInt32(numberBox3.Value) <> Convert.ToInt32(numberBox4.Value) Then
            numberBox1.BackColor = Color.Pink
            numberBox2.BackColor = Color.Pink
            numberBox3.BackColor = Color.Pink
            Throw New InvalidDataException("WKW037")
        End If
        numberBox1.BackColor = Color.White
        numberBox2.BackColor = Color.White
        numberBox3.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' 特定診療費情報が取消を行ったかを判定するメソッド
    ''' </summary>
    ''' <returns>取消あり:True 取消なし:False</returns>
    ''' <remarks></remarks>
    Public Function IsCancel() As Boolean
        ' True only after Back has restored the load-time rows.
        Return cancelFlag
    End Function

    ''' <summary>
    ''' 事業所備考2のデータ抽出処理
    ''' </summary>
    ''' <param name="styleNo">様式名称（印字）</param>
    ''' <returns>識別情報リスト</returns>
    ''' <remarks>（2011.11施行前対応）</remarks>
    Private Shared Function SetExcludeCondition(ByVal styleNo As String) As ArrayList
        '請求書様式の判断
        Dim excludeConditionList As New ArrayList
        Try
            'カンマ区切好きに配列に格納する
            Dim strArray As String() = Split(ExcludeCondition.GetInstance.GetIdentificationNo(styleNo), ",")

            ' Every comma-separated piece is added, including empty ones; IsExcludeCondition
            ' treats an empty entry as the end of the list.
            For cnt As Integer = 0 To UBound(strArray)
                excludeConditionList.Add(strArray(cnt))
            Next
            Return excludeConditionList
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 事業所備考2で指定された情報メソッド（2011.11施行前対応）
    ''' </summary>
    ''' <param name="checkIdNo">チェックする情報保健種類   </param>
    ''' <param name="identificationNo">チェックする配列</param>
    ''' <returns>除外対象:True 除外対象外:False</returns>
    ''' <remarks>なし</remarks>
    Private Shared Function IsExcludeCondition(ByVal checkIdNo As String, ByVal identificationNo As ArrayList) As Boolean
        Dim index As Integer = 0
        Try
            ' Entries are scanned in order and the first empty entry stops the search with False,
            ' so entries after it are never matched; ["A", "", "B"] with "B" returns False.
            Do While index < identificationNo.Count

                If identificationNo.Item(index).Equals(String.Empty) Then
                    Return False
                ElseIf identificationNo.Item(index).Equals(checkIdNo) Then
                    Return True
                End If
                index += 1
            Loop
            Return False
        Catch ex As Exception
            Throw ex
        End Try
    End Function

    ''' <summary>
    ''' 全角文字チェック処理
    ''' </summary>
    ''' <param name="sender">イベント引数</param>
    ''' <remarks>コントロールフォーカスアウト時に入力されている値を全角に変換します。
    ''' その際、半角カタカナ及びUM依存文字があればメッセージを表示します。</remarks>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Syobyomei.Leave, ied_Tekiyou.Leave
        ' Runs when the wound name or summary control loses focus.
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' [特定診療マスタ登録を参照]クリック処理
    ''' </summary>
    Private Sub mnu_SpecificMasterControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu_SpecificMasterControl.Click
        ' 複数起動を防ぐ
        If Me.sansyouFormMode IsNot Nothing Then
            ' Disposing the previous window means only one reference window is open at a time.
            Me.sansyouFormMode.Dispose()
        End If

        ' メニューを閉じる
        Me.ToolStripMenuItem.DropDown.Close()

        ' A new reference window is created on every click, after the menu has been closed.
        Me.sansyouFormMode = New UI.TOK.SpecificMasterControl

        ' 画面表示用情報
        Me.commonInfo = New CommonInfo
        ' 参照モード
        Me.commonInfo.IsReference = True

        '参照（自分がモーダレスなので、表示先フォームはこのフォームを指定する）
        Me.sansyouFormMode.Show(Nothing, Me.commonInfo, Me)

    End Sub

    ''' <summary>
    ''' サービスリストのスクロールバー初期処理
    ''' </summary>
    ''' <param name="datagrid">コントロールインスンタンス</param>
    Public Sub Spr_ServiceList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)

        ' The grid's own VScrollBar child is located; the handler is removed before it is added,
        ' so repeated calls attach it once. Setting Visible to True may then raise the handler.
        For Each obj As Control In datagrid.Controls
            If TypeOf obj Is VScrollBar Then
                spr_ServiceListVsBar = CType(obj, VScrollBar)
                RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged
                AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged

                spr_ServiceListVsBar.Visible = True

                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' サービスリストのスクロールバー設定（折り返し無しの場合の見栄え悪い対策）
    ''' </summary>
    ''' <param name="sender">イベントオブジェクト</param>
    ''' <param name="e">イベントクラス</param>
    Private Sub Spr_ServiceList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'イベント削除
        RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged

        ' The handler is detached while it changes the bar, so Show does not re-enter it. When the
        ' grid hides the bar, the bar is placed along the right edge inside a one-pixel border and
        ' shown again; with client width 300 and bar width 17 it sits at x 282, two pixels shorter
        ' than the client height.
        If spr_ServiceListVsBar.Visible = False Then
            Dim lineWidth As Integer = 2
            spr_ServiceListVsBar.Location = New System.Drawing.Point(spr_ServiceList.ClientRectangle.Width - spr_ServiceListVsBar.Width - 1, 1)
            spr_ServiceListVsBar.Size = New System.Drawing.Size(spr_ServiceListVsBar.Width, spr_ServiceList.ClientRectangle.Height - lineWidth)
            spr_ServiceListVsBar.Show()
        End If

        'イベント追加
        AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Spr_ServiceList_VsBar_VisibleChanged

    End Sub

    ''' <summary>
    ''' 特定診療リストのスクロールバー初期処理
    ''' </summary>
    ''' <param name="datagrid">コントロールインスンタンス</param>
    Public Sub Spr_TokuteiList_ScrollBar_Load(ByVal datagrid As System.Windows.Forms.DataGridView)
        ' Same search and handler wiring as the service list bar, applied to the detail grid.
        For Each obj As Control In datagrid.Controls
            If TypeOf obj Is VScrollBar Then
                spr_TokuteiListVsBar = CType(obj, VScrollBar)
                RemoveHandler spr_TokuteiListVsBar.VisibleChanged, AddressOf Spr_TokuteiList_VsBar_VisibleChanged
                AddHandler spr_TokuteiListVsBar.VisibleChanged, AddressOf Spr_TokuteiList_VsBar_VisibleChanged
                spr_TokuteiListVsBar.Visible = True
                Exit For
            End If
        Next
    End Sub

    ''' <summary>
    ''' 特定診療リストのスクロールバー設定（折り返し無しの場合の見栄え悪い対策）
    ''' </summary>
    ''' <param name="sender">イベントオブジェクト</param>
    ''' <param name="e">イベントクラス</param>
    Private Sub Spr_TokuteiList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        'イベント削除
        RemoveHandler spr_TokuteiListVsBar.VisibleChanged, AddressOf Spr_TokuteiList_VsBar_VisibleChanged

        ' Same re-placement as the service list: a hidden bar is moved inside the detail grid's
        ' right edge and shown, with the handler detached during the change.
        If spr_TokuteiListVsBar.Visible = False Then
            Dim lineWidth As Integer = 2
            spr_TokuteiListVsBar.Location = New System.Drawing.Point(spr_TokuteiList.ClientRectangle.Width - spr_TokuteiListVsBar.Width - 1, 1)
            spr_TokuteiListVsBar.Size = New System.Drawing.Size(spr_TokuteiListVsBar.Width, spr_TokuteiList.ClientRectangle.Height - lineWidth)
            spr_TokuteiListVsBar.Show()
        End If

        'イベント追加
        AddHandler spr_TokuteiListVsBar.VisibleChanged, AddressOf Spr_TokuteiList_VsBar_VisibleChanged

    End Sub

    ''' <summary>
    ''' spr_ServiceListの行クリック処理
    ''' </summary>
    Private Sub spr_ServiceList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_ServiceList.CellClick

        'クリックしたときに現在スプレッド上にいる行の情報が消えるのを避ける
        If e.RowIndex <> -1 Then
            ' Keeps a cell of the clicked row selected so that the select button always reads a
            ' selected row.
            Me.spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' メニューバーの「ヘルプ（Ｈ）」が押下された時の処理
    ''' [マニュアル](&amp;M)
    ''' </summary>
    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.DropDownOpening
        '   ヘルプ（Ｈ）の有効無効の設定
        Hlp.SetFormHelp.SetSubItem(mnu_Manual)
    End Sub

    ''' <summary>
    ''' ラベルカラー設定
    ''' </summary>
    Private Sub SetLabelColor()

        ' Has no effect in reference mode. Header 2 is highlighted in bold lime whenever the day
        ' count input is enabled.
        If Me.currentMode <> PageMode.Reference Then
            If Me.inm_Days.Enabled Then
                Me.lbl_THeader2.BackColor = Color.Lime
                Me.lbl_THeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_THeader2.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Me.lbl_THeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If

            ' Header 4 is highlighted for identification numbers 0009, 0035 and 0052 only.
            If Me.lbl_ShikibetsuNo.Text = "0009" _
                OrElse Me.lbl_ShikibetsuNo.Text = "0035" _
                OrElse Me.lbl_ShikibetsuNo.Text = "0052" Then
                Me.lbl_THeader4.BackColor = Color.Lime
                Me.lbl_THeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
            Else
                Me.lbl_THeader4.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                Me.lbl_THeader4.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
