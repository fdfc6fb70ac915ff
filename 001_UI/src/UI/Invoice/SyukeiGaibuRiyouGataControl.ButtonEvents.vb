' Handles the buttons of an invoice totals user control and fills and clears its display. Each
' service kind row is tracked in several places at once: totalInfoList, tableProcessTotal, grid
' row spr_List.Rows(i) and combo entry i of icmb_Code. The selected combo index is the row key
' that every handler uses. Return and Back notify the observer and may discard data. End validates
' the data, writes totals and details back to styleInvoice, saves, then calls NotifyDone. The
' auto, recalculate and reset buttons move the selected row through its calculation steps and then
' refresh focus and label colours.
Imports UI.Common
Imports Business
Imports Business.Common

Imports Business.Invoice.TO
Imports Business.Invoice.DAO

Namespace UI.Invoice
Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' These labels are declared in this part rather than with the other controls.
    ''' SetInitialControl and ClearDisplayData write the public-expense addition labels, and
    ''' SetInitialControl blanks lbl_Kasan_Level.
    ''' </summary>
    Public WithEvents lbl_GaibuLimitKanriTaisyoGai As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader5 As System.Windows.Forms.Label
    Public WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_Level As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi3_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi1_Kasan As System.Windows.Forms.Label

    ''' <summary>
    ''' The parameterless constructor runs first, before the observer and mode are stored.
    ''' currentMode then decides whether the buttons ask for confirmation and whether End writes
    ''' anything.
    ''' </summary>
    Public Sub New(observer As IInvoiceObserver, mode As PageMode)
        Me.New()
        observable.SetObserver(observer)
        currentMode = mode
    End Sub

#Region "各ボタンイベント"

    ''' <summary>
    ''' 戻るボタン入力時
    ''' </summary>
    ''' <remarks>入力されている情報はすべて破棄し前画面（利用者選択画面）へ遷移する</remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Reference mode edits nothing, so no discard confirmation is shown there. In other modes,
        ' answering No leaves the screen and the observer is not notified.
        If currentMode <> PageMode.Reference Then
            Dim result As DialogResult = MessageBoxViewer.ShowDialog("QKC031", "利用者選択画面")
            If result = DialogResult.No Then
                Exit Sub
            End If
        End If
        observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' 後へボタン入力時
    ''' </summary>
    ''' <remarks>入力されている情報はすべて破棄し次画面へ遷移する</remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' This uses the same confirmation as Return. On Yes outside Reference mode, all total info
        ' held by styleInvoice is removed before leaving.
        If currentMode <> PageMode.Reference Then
            Dim result As DialogResult = MessageBoxViewer.ShowDialog("QKC031", "明細情報画面")
            If result = DialogResult.No Then
                Exit Sub
            End If
            ' 合計情報の削除
            styleInvoice.RemoveAllTotalInfo()

        End If
        ' 画面の初期化チェック情報をクリア
        flgScreenInitialize.Clear()
        ' The initialization flags and flgNext are reset before the observer is told to go to the
        ' previous page.
        flgNext = False
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    ''' 終了ボタン入力時
    ''' </summary>
    ''' <remarks>明細情報更新後メイン画面へ遷移する</remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd
        Try

            ' In Reference mode this whole block is skipped and NotifyDone is reached directly.
            ' Otherwise SaveStyle and NotifyDone run only if every validation and update before
            ' them returns without throwing.
            If currentMode <> PageMode.Reference Then
                ' ValidateDataAll checks the selected row. An InvalidDataException raised here
                ' reaches the outer handler, which shows its code and focuses the control it
                ' carries.
                ValidateDataAll(icmb_Code.SelectedIndex)
                ' 入力チェック
                Try
                    ' 保険自己負担額チェック
                    styleInvoice.ComparePublicExpenseWeightedAmount()
                Catch ex As InvoiceException
                    ' An InvoiceException from the burden comparison is a warning the user may
                    ' override: Yes continues saving, and No abandons End with nothing written. A
                    ' BusinessException always abandons End.
                    If MessageBoxViewer.ShowConfirmDialog(ex) = DialogResult.No Then
                        Exit Sub
                    End If
                Catch ex As BusinessException
                    MessageBoxViewer.ShowAttentionDialog(ex)
                    Exit Sub
                End Try

                ' 請求書情報の合計更新
                UpdateTotalInfoForSyoguksn(True)
                ' Service months are compared as "yyyymm" strings. With fixed width, string order
                ' matches calendar order, so "202405" < "202406" is True while "202406" and later
                ' are False. Only those earlier months also update the two extra addition totals.
                If styleInvoice.GetBasicInfo.GetServiceYmm < "202406" Then
                    UpdateTotalInfoForTktSyoguksn(True)
                    UpdateTotalInfoForBaseUpksn(True)
                End If

                ' 合計情報の更新
                For Each total As TotalInfo In totalInfoList
                    ' Every total on screen is written back before the details. The three detail
                    ' lists follow in order: regular details, then addition details, then base-up
                    ' support details.
                    styleInvoice.UpdateTotalInfo(total)
                Next

                ' 明細情報の更新
                For Each detail As DetailInfo In detailInfoList
                    ' The detail lists may hold Nothing entries, and these are skipped rather than
                    ' passed to UpdateDetailInfo.
                    If Not IsNothing(detail) Then
                        styleInvoice.UpdateDetailInfo(detail)
                    End If
                Next

                ' 加算明細（追加項目）の更新
                For Each detail As DetailInfo In tktDetailInfoList
                    If Not IsNothing(detail) Then
                        styleInvoice.UpdateDetailInfo(detail)
                    End If
                Next

                'ベースアップ等支援加算の明細情報の更新
                For Each detail As DetailInfo In baseUpDetailInfoList
                    If Not IsNothing(detail) Then
                        styleInvoice.UpdateDetailInfo(detail)
                    End If
                Next

                '様式情報を保存
                styleInvoice.SaveStyle()

            End If

            ' 前画面に遷移
            observable.NotifyDone()

        Catch ex As InvalidDataException
            ' On any caught error the screen stays as it is. NotifyDone is not reached, but
            ' updates already applied to styleInvoice before the failure are not rolled back here.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub btn_AutoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AutoButton.Click
        Try
            '(介護の数値項目と異なり)値を保持するコントロールが異なる(.Tagを使っていない)ため格納処理を追加（独自）
            gaibuKyufuLimit = inm_GaibuKyufuLimit.Text
            ' The limit is required only when styleInvoice has external service detail.
            ' CheckRequire reports a missing value by throwing InvalidDataException, so the
            ' handler below focuses inm_GaibuKyufuLimit.
            If styleInvoice.ExistsExternalServiceDetail Then
                UIDataValidator.CheckRequire(inm_GaibuKyufuLimit)
            End If
            ' The first calculation step runs on the selected row. Focus and label colours are
            ' then refreshed to match the row's new state.
            CheckProcess1(icmb_Code.SelectedIndex)
            SetFocasInputArea()
            SetLabelColor()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 再計算ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btn_KReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KReviseButton.Click
        Try
            ' The row's process value picks the validation: 1 runs ValidateData2 and 3 runs
            ' ValidateData4. Any other value, for example 0 or 2, skips validation and goes
            ' straight to CheckProcess2.
            If tableProcessTotal(icmb_Code.SelectedIndex).process = 1 Then
                ValidateData2(icmb_Code.SelectedIndex)
            ElseIf tableProcessTotal(icmb_Code.SelectedIndex).process = 3 Then
                ValidateData4(icmb_Code.SelectedIndex)
            End If
            CheckProcess2(icmb_Code.SelectedIndex)
            SetFocasInputArea()
            SetLabelColor()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 【保険】再計算ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub btn_FReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FReviseButton.Click
        Try
            ' Insurance recalculation validates, runs the third step, and then recomputes the
            ' insurance user weighted amount before refreshing focus and colours.
            ValidateData3(icmb_Code.SelectedIndex)
            CheckProcess3(icmb_Code.SelectedIndex)
            CalcInsuranceUserWeightedAmount()
            SetFocasInputArea()
            SetLabelColor()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' リセットボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>選択行の集計情報を請求書の集計情報に戻し、自動計算前から入力し直す</remarks>
    Private Sub btn_ReSetButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ReSetButton.Click
        Try
            Dim i As Integer = icmb_Code.SelectedIndex
            ' The row's service kind code is read before confirmation. It is used to find the
            ' matching total in styleInvoice.
            Dim oldCode As String = CType(totalInfoList(i), TotalInfo).GetServiceKindCode
            ' The confirmation message is given the header label text. Answering No leaves the row
            ' completely unchanged.
            If MessageBoxViewer.ShowDialog("QK0006", lbl_IHeader3.Text) = DialogResult.No Then
                Exit Sub
            End If

            ' 同じサービス種類の請求書の集計情報に戻す（限度額管理対象外単位数は画面のものを残す）
            Dim managementOff As Long = CType(totalInfoList(i), TotalInfo).GetUnitsLimitAmountManagementOff
            For Each total As TotalInfo In styleInvoice.GetTotalInfoList()
                If oldCode = total.GetServiceKindCode Then
                    totalInfoList(i) = total
                    Exit For
                End If
            Next
            CType(totalInfoList(i), TotalInfo).SetUnitsLimitAmountManagementOff(managementOff)

            ' 自動計算前の状態に戻す
            tableProcessTotal(i).process = 0
            tableProcessTotal(i).flgTerminate = False
            spr_List.Rows(i).Cells(2).Value = String.Empty
            gaibuKyufuLimit = String.Empty
            ' The controls are then reloaded from the restored total and re-enabled for step 0.
            ' End is enabled only when EndedAutoCalc reports completion.
            SetDataToControl1(i)
            SetDataToControl2(i)
            SetControlsEnableValue(0, i)
            ctrl_ScreenSwitchControl.btn_EndEnabled = EndedAutoCalc()
            SetFocasInputArea()
            SetLabelColor()
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "共通関数"

    ''' <summary>
    ''' 初期化処理（画面クリア）
    ''' </summary>
    Private Sub ClearDisplayData()
        ' ｻｰﾋﾞｽ内容
        icmb_Code.Enabled = True
        spr_List.Enabled = True

        ' 所定単位数
        lbl_LawNo1.Text = String.Empty
        lbl_LawNo2.Text = String.Empty
        lbl_LawNo3.Text = String.Empty
        lbl_BenefitRate1.Text = String.Empty
        lbl_BenefitRate2.Text = String.Empty
        lbl_BenefitRate3.Text = String.Empty
        lbl_OwnBurdenAmount1.Text = String.Empty
        lbl_OwnBurdenAmount2.Text = String.Empty
        lbl_OwnBurdenAmount3.Text = String.Empty

        ' 外部利用型限度額
        inm_GaibuKyufuLimit.Text = String.Empty
        inm_GaibuKyufuLimit.BackColor = Color.White
        lbl_GaibuLimitKanriTaisyo.Text = String.Empty
        lbl_GaibuLimitKanriTaisyoGai.Text = String.Empty

        ' 請求額集計欄
        lbl_TotalLawNo1.Text = String.Empty
        lbl_TotalLawNo2.Text = String.Empty
        lbl_TotalLawNo3.Text = String.Empty
        lbl_totalUnitage.Text = String.Empty
        lbl_publicExpenseUnitPrice1.Text = String.Empty
        lbl_publicExpenseUnitPrice2.Text = String.Empty
        lbl_publicExpenseUnitPrice3.Text = String.Empty

        lbl_UnitPrice.Text = String.Empty

        '②介護保険
        lbl_GRituHkn.Text = String.Empty
        '（１）法別番号１
        lbl_GRituKh1.Text = String.Empty
        '（２）法別番号２
        lbl_GRituKh2.Text = String.Empty
        '（３）法別番号３
        lbl_GRituKh3.Text = String.Empty

        ' 保険請求額（保険単位数×地域単価） 
        inm_InsuranceAmountClaimed.Text = String.Empty
        inm_InsuranceAmountClaimed.BackColor = Color.White

        ' 公費請求額
        inm_PublicExpenseAmountClaimed1.Text = String.Empty
        inm_PublicExpenseAmountClaimed1.BackColor = Color.White
        inm_PublicExpenseAmountClaimed2.Text = String.Empty
        inm_PublicExpenseAmountClaimed2.BackColor = Color.White
        inm_PublicExpenseAmountClaimed3.Text = String.Empty
        inm_PublicExpenseAmountClaimed3.BackColor = Color.White

        ' 利用者負担合計上限額管理加算
        inm_InsuranceUserWeightedAmount.Text = String.Empty
        inm_InsuranceUserWeightedAmount.BackColor = Color.White
        inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White
        inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White
        inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White

        ' 公費加算欄
        lbl_Kouhi1_Kasan.Text = String.Empty
        lbl_Kouhi2_Kasan.Text = String.Empty
        lbl_Kouhi3_Kasan.Text = String.Empty

    End Sub
    ''' <summary>
    ''' SetInitialControl fills the title from the basic info and then rebuilds the grid and combo
    ''' from totalInfoList. Public expense slots 1 to 3 are written to their labels, and the first
    ''' entry is selected when none is.
    ''' </summary>
    Private Sub SetInitialControl()
        Dim invoiceDataController As New Controller.Invoice.DataController
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()

        '対象年月、提供月
        ctrl_Title.SetProvisionMonth(basic.GetServiceYmm)
        '利用者名
        ctrl_Title.SetUserName(basic.GetName)
        '様式名
        ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)
        '要介護状態区分
        ctrl_Title.SetYkgjtikbn(basic.GetCareStateName)
        '有効期間
        ctrl_Title.SetYkgjtiYmd(basic.GetUserInsuranceStartYmd, basic.GetUserInsuranceEndYmd)
        'フッダー情報
        SetInfo()

        lbl_Kasan_Level.Text = String.Empty
        'コントロール初期化
        icmb_Code.Clear()

        ' RowCount is set to 0 first so old rows are discarded. The grid always shows at least 16
        ' rows: 5 totals give 16 rows with 11 left empty, while 20 totals give 20 rows.
        spr_List.RowCount = 0

        If totalInfoList.Count <= 16 Then
            spr_List.RowCount = 16
        Else
            spr_List.RowCount = totalInfoList.Count
        End If

        For i As Integer = 0 To totalInfoList.Count - 1
            'サービス内容
            spr_List.Rows(i).Cells(0).Value = CType(totalInfoList(i), TotalInfo).GetServiceKindCode

            ' Each service kind name is looked up by code and by the service month. The same kind
            ' can therefore show a name that depends on the month.
            spr_List.Rows(i).Cells(1).Value = invoiceDataController.GetServiceKind(CType(totalInfoList(i), TotalInfo).GetServiceKindCode, _
                                                                       styleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName

            '確定チェック 
            If currentMode = PageMode.Reference Then
                ' In Reference mode every filled row gets the "○" mark in column 2, the same cell
                ' that Reset clears.
                spr_List.Rows(i).Cells(2).Value = "○"
            End If

            'コンボボックス
            Dim codeSelectLength As Integer = icmb_Code.Items.Add((CType(totalInfoList(i), TotalInfo).GetServiceKindCode) + ":" + _
                                                           invoiceDataController.GetServiceKind(CType(totalInfoList(i), TotalInfo).GetServiceKindCode, _
                                                                                         styleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName)

            icmb_Code.SubItems.Add(codeSelectLength, CType(totalInfoList(i), TotalInfo).GetServiceKindCode)
        Next


        Dim basicKouhiInfo As BasicPublicExpense
        ' Slots 1, 2 and 3 are handled the same way. A slot is shown only if it exists and has a
        ' non-empty law number; otherwise its labels keep their current text.
        If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
            basicKouhiInfo = styleInvoice.GetBasicInfo.GetBasicPublicExpense(1)
            '所定単位数（法別番号）,自己負担額、給付率
            If Not basicKouhiInfo.GetLawNo = String.Empty Then
                lbl_LawNo1.Text = "法:" + basicKouhiInfo.GetLawNo
                lbl_BenefitRate1.Text = basicKouhiInfo.GetBenefitRate.ToString
                ' The own burden amount uses "#,0", so 12345 displays as "12,345" and 0 displays
                ' as "0".
                lbl_OwnBurdenAmount1.Text = Format(basicKouhiInfo.GetOwnBurdenAmount, "#,0")

                lbl_TotalLawNo1.Text = "法:" + basicKouhiInfo.GetLawNo
                lbl_Kouhi1_Kasan.Text = "法:" + basicKouhiInfo.GetLawNo
            End If
        End If

        If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
            basicKouhiInfo = styleInvoice.GetBasicInfo.GetBasicPublicExpense(2)
            '所定単位数（法別番号）,自己負担額、給付率

            If Not basicKouhiInfo.GetLawNo = String.Empty Then
                lbl_LawNo2.Text = "法:" + basicKouhiInfo.GetLawNo
                lbl_BenefitRate2.Text = basicKouhiInfo.GetBenefitRate.ToString
                lbl_OwnBurdenAmount2.Text = Format(basicKouhiInfo.GetOwnBurdenAmount, "#,0")

                lbl_TotalLawNo2.Text = "法:" + basicKouhiInfo.GetLawNo
                lbl_Kouhi2_Kasan.Text = "法:" + basicKouhiInfo.GetLawNo
            End If
        End If

        If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
            basicKouhiInfo = styleInvoice.GetBasicInfo.GetBasicPublicExpense(3)
            '所定単位数（法別番号）,自己負担額、給付率

            If Not basicKouhiInfo.GetLawNo = String.Empty Then
                lbl_LawNo3.Text = "法:" + basicKouhiInfo.GetLawNo
                lbl_BenefitRate3.Text = basicKouhiInfo.GetBenefitRate.ToString
                lbl_OwnBurdenAmount3.Text = Format(basicKouhiInfo.GetOwnBurdenAmount, "#,0")

                lbl_TotalLawNo3.Text = "法:" + basicKouhiInfo.GetLawNo
                lbl_Kouhi3_Kasan.Text = "法:" + basicKouhiInfo.GetLawNo
            End If
        End If

        ' When nothing is selected, the first entry is chosen. lastSelectedIndex is kept in step
        ' with it.
        If icmb_Code.SelectedIndex = -1 Then
            icmb_Code.SelectedIndex = 0
            lastSelectedIndex = 0
        End If

    End Sub

#End Region

End Class
End Namespace
