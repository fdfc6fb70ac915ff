' Builds and drives a facility-total invoice screen where each service kind in totalInfoList has a
' grid row and a combo entry. SetInitialControl fills the title, the grid, the combo and the three
' public-expense label slots, and disables the addition fields. SetTradingVolumeControl then shows
' or hides the trading-volume group based on the first total entry. The two recalculation buttons
' each run a validation, then a limit check, then SetFocasInputArea and SetLabelColor, and turn
' exceptions into dialogs. icmb_Code.SelectedIndex is the shared cursor that indexes
' totalInfoList, tableProcessTotal and the per-row helpers.
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Common
Imports Common.Constant
Imports Common.Logger
Imports Common.Util
Imports Controller.Invoice
Imports UI.CustomControl
Imports UI.Invoice
Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits UserControl
    Implements IInvoiceDataOperation

#Region " 変数宣言 "

#End Region


#Region " 公開プロパティ "

#End Region


#Region " 表示制御処理 "

    ''' <summary>
    ''' 取引量限度額の表示設定を行う。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTradingVolumeControl()

        ' Only the first total entry decides whether the trading-volume group appears, so the list
        ' must hold at least one entry before this runs.
        Dim firstTotalInfo As TotalInfo = CType(totalInfoList.Item(0), TotalInfo)
        ' A unit price of zero hides the group and clears flgTradingVolume, so later code treats
        ' this screen as having no trading-volume amounts.
        If firstTotalInfo.GetInsuranceTradingVolumeUnitPrice = 0 Then
            '保険種類が生命保険で取引量限度単価が0点がサービス種類分取得される場合
            flgTradingVolume = False
            grp_TradingVolume.Visible = False

            ' And evaluates both operands, so StyleInvoice is cast to OptionStyleInvoice and
            ' ExistsTradingVolume is called even when the user is not life insurance; a
            ' StyleInvoice of any other type makes the cast throw.
            If StyleInvoice.GetBasicInfo.GetUser().IsLifeInsurance() And CType(StyleInvoice, OptionStyleInvoice).ExistsTradingVolume() Then
                ' 生命保険 and 取引金額・基本情報が存在する場合、金額入力と公費入力が可能
                ctrl_ScreenSwitchControl.btn_KinkyuEnabled = True
                ' Both screen-switch buttons are enabled here; this branch contains nothing that
                ' disables them.
                ctrl_ScreenSwitchControl.btn_TokuteiEnabled = True
            End If
        Else
            ' In reference mode neither the group's visibility nor flgTradingVolume is changed
            ' here, so they keep whatever values they already had.
            If currentMode = PageMode.Reference Then
                '参照時の場合、コントロールの表示設定は行わない

            Else
                '取引量限度単価表示フラグをTrueにする
                flgTradingVolume = True
                ' The group is made visible and the flag is set before SetTradingVolume fills it
                ' for the currently selected service kind.
                grp_TradingVolume.Visible = True
                SetTradingVolume(icmb_Code.SelectedIndex)
                ' The first argument to SetControlsEnableValue is 2 for life-insurance users and 1
                ' otherwise; the second is always the selected combo index.
                If (StyleInvoice.GetBasicInfo.GetUser().IsLifeInsurance()) Then
                    'コントロール入力制御処理
                    SetControlsEnableValue(2, icmb_Code.SelectedIndex)
                Else
                    SetControlsEnableValue(1, icmb_Code.SelectedIndex)
                    ' This runs after SetControlsEnableValue, so the insurance trading-volume
                    ' amount field ends up enabled whatever that call set for it.
                    inm_insuranceTradingVolumeAmountClaimed.Enabled = True
                End If
            End If

        End If


    End Sub
#End Region

#Region " ボタンイベント "

    ''' <summary>
    ''' 「利用額再計算」ボタン押下時のイベントを処理する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_KReviseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_KReviseButton.Click

        ' Catches are tested in order, so InvalidDataException and InvoiceException are handled
        ' before the general Exception handler can take them.
        Try

            ' Validation depends on the process value of the selected row: 1 runs ValidateData2, 3
            ' runs ValidateData4, and any other value (for example 2) skips validation and goes
            ' straight to CheckProcess2.
            If tableProcessTotal(icmb_Code.SelectedIndex).process = 1 Then
                'データチェック処理
                ValidateData2(icmb_Code.SelectedIndex)
            ElseIf tableProcessTotal(icmb_Code.SelectedIndex).process = 3 Then
                'データチェック処理
                ValidateData4(icmb_Code.SelectedIndex)
            End If

            '制限単位数チェック
            CheckProcess2(icmb_Code.SelectedIndex)

            '最終画面制御
            SetFocasInputArea()
            'ラベル色設定
            SetLabelColor()
        Catch ex As InvalidDataException
            'ユーザーが間違えると予測される処理でエラーが発生した場合
            MessageBoxViewer.ShowDialog(ex.GetCode)
            ' An InvalidDataException may carry the control at fault; when it does, focus moves
            ' there after the message, and otherwise only the message is shown.
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.Invoice.TO.InvoiceException
            'ユーザーが間違えると予測される処理以外の場合。
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            'それ以外の場合。
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 「利用者負担額計算」ボタン押下時のイベントを処理する
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_FReviseButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_FReviseButton.Click

        ' Validation, the limit check and the user-burden total run in that order; a throw from
        ' any step skips the later steps and the focus and label-colour updates.
        Try
            'データチェック処理
            ValidateData3(icmb_Code.SelectedIndex)


            '制限単位数チェック
            CheckProcess3(icmb_Code.SelectedIndex)

            '被保険者本人合計利用者負担
            CalcInsuranceUserWeightedAmount()

            '最終画面制御
            SetFocasInputArea()
            'ラベル色設定
            SetLabelColor()

        Catch ex As InvalidDataException
            'ユーザーが間違えると予測される処理でエラーが発生した場合
            MessageBoxViewer.ShowDialog(ex.GetCode)
            ' Focus moves to the control carried by the exception only when one is attached.
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.Invoice.TO.InvoiceException
            'ユーザーが間違えると予測される処理以外の場合。
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            'それ以外の場合。
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 「特定入所者サービス料入力」ボタン押下時のイベントを処理する。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_TokuteiNyusyo_Click() Handles ctrl_ScreenSwitchControl.ClickTokuteiNyusyo

        ' Only InvalidDataException is caught here; any other exception raised by the check or by
        ' the dialog leaves this handler.
        Try
            ' Set to True as soon as a public-expense entry with law number "12" is found.
            Dim basicPublicExpenceListCheck As Boolean = False

            ' The law-number check applies only to life-insurance users; other users open the
            ' dialog without it.
            If (StyleInvoice.GetBasicInfo.GetUser().IsLifeInsurance()) Then
                For Each _basicPublicExpence As BasicPublicExpense In StyleInvoice.GetBasicInfo.GetBasicPublicExpenseList()
                    ' The law number is compared as the string "12", so a value that differs in
                    ' padding or leading zeros does not match.
                    If _basicPublicExpence.GetLawNo().Equals("12") Then
                        basicPublicExpenceListCheck = True
                        Exit For
                    End If
                Next
                ' No control is attached to this exception, so the catch shows message "WK0034"
                ' without moving focus.
                If basicPublicExpenceListCheck = False Then
                    ' 保険情報が生命保険なのに、地域区分コード＝12(特定入所者)が無い場合エラー
                    Throw (New InvalidDataException("WK0034"))
                End If
            End If

            ' The menu is closed before the modal dialog opens.
            Me.mnu_ControlClose()
            Dim tokuteiForm As New TokuteiNyusyosyaForm
            ' The dialog gets the shared StyleInvoice and the current page mode and blocks until
            ' it closes; focus is restored to the input area afterwards.
            tokuteiForm.ShowDialog(Me, StyleInvoice, currentMode)
            SetFocasInputArea()
        Catch ex As InvalidDataException
            'ユーザーが間違えると予測される処理でエラーが発生した場合
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        End Try
    End Sub
#End Region

#Region " データ操作 "
    ''' <summary>
    ''' データクリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearDisplayData()

        ' The combo and grid are re-enabled here because other code can disable them while a row
        ' is being edited.
        icmb_Code.Enabled = True
        spr_List.Enabled = True
        ' Public-expense law number, benefit rate and own-burden labels are cleared for all three
        ' slots so that values from a previous user do not stay on screen.
        lbl_LawNo1.Text = String.Empty
        lbl_LawNo2.Text = String.Empty
        lbl_LawNo3.Text = String.Empty
        lbl_BenefitRate1.Text = String.Empty
        lbl_BenefitRate2.Text = String.Empty
        lbl_BenefitRate3.Text = String.Empty
        lbl_OwnBurdenAmount1.Text = String.Empty
        lbl_OwnBurdenAmount2.Text = String.Empty
        lbl_OwnBurdenAmount3.Text = String.Empty
        lbl_TotalLawNo1.Text = String.Empty
        lbl_TotalLawNo2.Text = String.Empty
        lbl_TotalLawNo3.Text = String.Empty
        lbl_totalUnitage.Text = String.Empty
        lbl_publicExpenseUnitPrice1.Text = String.Empty
        lbl_publicExpenseUnitPrice2.Text = String.Empty
        lbl_publicExpenseUnitPrice3.Text = String.Empty
        lbl_UnitPrice.Text = String.Empty

        ' Benefit-rate labels for insurance and the three public-expense slots are cleared.
        lbl_GRituHkn.Text = String.Empty
        lbl_GRituKh1.Text = String.Empty
        lbl_GRituKh2.Text = String.Empty
        lbl_GRituKh3.Text = String.Empty
        '通常表示
        inm_InsuranceAmountClaimed.Text = String.Empty
        ' Each amount field's background is reset to white as well as its text, so any highlight
        ' applied earlier is removed.
        inm_InsuranceAmountClaimed.BackColor = Color.White
        inm_PublicExpenseAmountClaimed1.Text = String.Empty
        inm_PublicExpenseAmountClaimed1.BackColor = Color.White
        inm_PublicExpenseAmountClaimed2.Text = String.Empty
        inm_PublicExpenseAmountClaimed2.BackColor = Color.White
        inm_PublicExpenseAmountClaimed3.Text = String.Empty
        inm_PublicExpenseAmountClaimed3.BackColor = Color.White
        inm_InsuranceUserWeightedAmount.Text = String.Empty
        inm_InsuranceUserWeightedAmount.BackColor = Color.White
        inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White
        inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White
        inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White
        '特定入所者利用者負担額
        lbl_TokuteiTotalLawNo1.Text = String.Empty
        lbl_TokuteiTotalLawNo2.Text = String.Empty
        lbl_TokuteiTotalLawNo3.Text = String.Empty

        lbl_TokuteiGRituHkn.Text = String.Empty
        lbl_TokuteiGRituKh1.Text = String.Empty
        lbl_TokuteiGRituKh2.Text = String.Empty
        lbl_TokuteiGRituKh3.Text = String.Empty

        '取引量限度額
        inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty
        ' The trading-volume fields are cleared and whitened even when the group is hidden, so a
        ' later SetTradingVolumeControl starts from empty values.
        inm_insuranceTradingVolumeAmountClaimed.BackColor = Color.White
        inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty
        inm_publicExpenseTradingVolumeAmountClaimed1.BackColor = Color.White
        inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty
        inm_publicExpenseTradingVolumeAmountClaimed2.BackColor = Color.White
        inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty
        inm_publicExpenseTradingVolumeAmountClaimed3.BackColor = Color.White
        inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty
        inm_insuranceTradingVolumeUserWeightedAmount.BackColor = Color.White
        inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty
        inm_publicExpenseTradingVolumeUserWeightedAmount1.BackColor = Color.White
        inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty
        inm_publicExpenseTradingVolumeUserWeightedAmount2.BackColor = Color.White
        inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty
        inm_publicExpenseTradingVolumeUserWeightedAmount3.BackColor = Color.White

        '加算項目ラベル
        lbl_Kouhi1_Kasan.Text = String.Empty
        lbl_Kouhi2_Kasan.Text = String.Empty
        lbl_Kouhi3_Kasan.Text = String.Empty


        '[2.保険分単位数]
        inm_Hoken_KasanTani_m1.Text = String.Empty
        '[4.公費分単位数（番号1）]
        inm_Kouhi1_KasanTani_m1.Text = String.Empty
        '[6.公費分単位数（番号2）]
        inm_Kouhi2_KasanTani_m1.Text = String.Empty
        '[8.公費分単位数（番号3）]
        inm_Kouhi3_KasanTani_m1.Text = String.Empty


    End Sub
#End Region

#Region "初期表示処理"
    ''' <summary>
    ''' クリックされた分類項目別のコントロールの初期表示処理を行う。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInitialControl()

        ' A single DataController is used to look up service kind names for every row in this
        ' call.
        Dim invoiceDataController As DataController = New DataController
        Dim userBasicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
        ctrl_Title.SetProvisionMonth(userBasicInfo.GetServiceYmm) '提供年月
        ctrl_Title.SetUserName(userBasicInfo.GetName) '利用者名称
        ctrl_Title.SetStyleName(StyleInvoice.GetIdentificationNo().GetStyleName) 'スタイル名
        ctrl_Title.SetYkgjtikbn(userBasicInfo.GetCareStateName) '要介護状態区分
        ' The care-state period label receives both the start date and the end date of the user's
        ' insurance period.
        ctrl_Title.SetYkgjtiYmd(userBasicInfo.GetUserInsuranceStartYmd, userBasicInfo.GetUserInsuranceEndYmd) '要介護状態区分期間

        '明細（合計情報）------------------------------------------------------
        Me.SetInfo()

        '合計グリッドの設定
        icmb_Code.Clear()
        ' Setting RowCount to zero first removes old rows and values before the grid is resized.
        spr_List.RowCount = 0

        ' The grid always shows at least 16 rows: 5 entries give 16 rows with 11 blank, and 20
        ' entries give 20 rows.
        If totalInfoList.Count <= 16 Then
            spr_List.RowCount = 16
        Else
            spr_List.RowCount = totalInfoList.Count
        End If

        Dim index As Integer

        ' Grid row index, combo item index and totalInfoList index stay equal because rows and
        ' combo items are added in list order.
        For index = 0 To totalInfoList.Count - 1 Step 1
            'サービス種類コード
            spr_List.Rows(index).Cells(0).Value = CType(totalInfoList.Item(index), TotalInfo).GetServiceKindCode
            '種類の名称
            spr_List.Rows(index).Cells(1).Value = invoiceDataController.GetServiceKind(CType(totalInfoList.Item(index), TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo().GetServiceYmm).GetServiceKindName
            '再表示フラグ
            '参照時のみ過去実績の値を反映
            If currentMode = PageMode.Reference Then
                ' In reference mode every filled row is marked "○"; in other modes the redisplay
                ' cell is left unset.
                spr_List.Rows(index).Cells(2).Value = "○"
            End If
            '発行対象選択-----------------------------------------------------
            'コンボボックスの設定
            Dim i As Integer = icmb_Code.Items.Add(CType(totalInfoList.Item(index), TotalInfo).GetServiceKindCode() & ":" & invoiceDataController.GetServiceKind(CType(totalInfoList.Item(index), TotalInfo).GetServiceKindCode, StyleInvoice.GetBasicInfo().GetServiceYmm).GetServiceKindName())
            ' The sub-item stored under the returned item index holds the bare service kind code,
            ' without the ":name" suffix shown in the item text.
            icmb_Code.SubItems.Add(i, CType(totalInfoList.Item(index), TotalInfo).GetServiceKindCode)
        Next

        ' The trading-volume group starts hidden with its flag cleared; SetTradingVolumeControl
        ' decides later whether to show it.
        grp_TradingVolume.Visible = False
        flgTradingVolume = False

        '地域区分分類-----------------------------------------------------------
        Dim basicPublicExpenseTemp As BasicPublicExpense
        ' Public-expense slots 1 to 3 are handled the same way, and a slot is filled only when it
        ' exists and its law number is not empty; otherwise its labels keep their current text.
        If (StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1) IsNot Nothing) Then
            basicPublicExpenseTemp = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1)

            If basicPublicExpenseTemp.GetLawNo() <> String.Empty Then
                '自費用
                lbl_LawNo1.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                lbl_BenefitRate1.Text = basicPublicExpenseTemp.GetBenefitRate().ToString()
                ' The "#,0" format adds thousands separators with no decimals, so 12345 appears as
                ' "12,345".
                lbl_OwnBurdenAmount1.Text = Format(basicPublicExpenseTemp.GetOwnBurdenAmount(), "#,0")
                lbl_TotalLawNo1.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                '特定入所者
                lbl_TokuteiTotalLawNo1.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                '加算項目
                lbl_Kouhi1_Kasan.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
            End If
        End If

        If (StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2) IsNot Nothing) Then
            basicPublicExpenseTemp = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2)

            If basicPublicExpenseTemp.GetLawNo() <> String.Empty Then
                '自費用
                lbl_LawNo2.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                lbl_BenefitRate2.Text = basicPublicExpenseTemp.GetBenefitRate().ToString()
                lbl_OwnBurdenAmount2.Text = Format(basicPublicExpenseTemp.GetOwnBurdenAmount(), "#,0")
                lbl_TotalLawNo2.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                '特定入所者
                lbl_TokuteiTotalLawNo2.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                '加算項目
                lbl_Kouhi2_Kasan.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
            End If
        End If

        If (StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3) IsNot Nothing) Then
            basicPublicExpenseTemp = StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3)

            If basicPublicExpenseTemp.GetLawNo() <> String.Empty Then
                '自費用
                lbl_LawNo3.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                lbl_BenefitRate3.Text = basicPublicExpenseTemp.GetBenefitRate().ToString()
                lbl_OwnBurdenAmount3.Text = Format(basicPublicExpenseTemp.GetOwnBurdenAmount(), "#,0")
                lbl_TotalLawNo3.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                '特定入所者
                lbl_TokuteiTotalLawNo3.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
                '加算項目
                lbl_Kouhi3_Kasan.Text = "法:" + basicPublicExpenseTemp.GetLawNo()
            End If
        End If

        '基本単位数：加算項目表示------------------------------------------------------------------


        '費用請求月１ 計算対象期間の月数 
        Me.inm_Hoken_KasanTani_m1.Enabled = False '[2.保険分単位数]
        ' Along with the insurance field above, every addition unit, unit-price and base-unit
        ' field for the insurance share and the three public-expense shares in months 1 to 3 is
        ' disabled here, 36 fields in all.
        Me.inm_Kouhi1_KasanTani_m1.Enabled = False '[4.公費分単位数（番号1）]
        Me.inm_Kouhi2_KasanTani_m1.Enabled = False '[6.公費分単位数（番号2）]
        Me.inm_Kouhi3_KasanTani_m1.Enabled = False '[8.公費分単位数（番号3）]

        '費用請求月２ 計算対象期間の月数 
        Me.inm_Hoken_KasanTani_m2.Enabled = False '[2.保険分単位数]
        Me.inm_Kouhi1_KasanTani_m2.Enabled = False '[4.公費分単位数（番号1）]
        Me.inm_Kouhi2_KasanTani_m2.Enabled = False '[6.公費分単位数（番号2）]
        Me.inm_Kouhi3_KasanTani_m2.Enabled = False '[8.公費分単位数（番号3）]

        '費用請求月３ 計算対象期間の月数 
        Me.inm_Hoken_KasanTani_m3.Enabled = False '[2.保険分単位数]
        Me.inm_Kouhi1_KasanTani_m3.Enabled = False '[4.公費分単位数（番号1）]
        Me.inm_Kouhi2_KasanTani_m3.Enabled = False '[6.公費分単位数（番号2）]
        Me.inm_Kouhi3_KasanTani_m3.Enabled = False '[8.公費分単位数（番号3）]


        '金額項目------------------------------------------------------------------

        '[5.保険分単価]
        Me.inm_Hoken_TktKasanTani_m1.Enabled = False '費用請求月１
        ' Unit-price fields for month 1 are disabled for each public-expense number.
        Me.inm_Kouhi1_TktKasanTani_m1.Enabled = False '[7.公費分単価（番号1）] '費用請求月１ 
        Me.inm_Kouhi2_TktKasanTani_m1.Enabled = False '[9.公費分単価（番号2）] '費用請求月１ 
        Me.inm_Kouhi3_TktKasanTani_m1.Enabled = False '[11.公費分単価（番号3）] '費用請求月１ 
        '[5.保険分単価]
        Me.inm_Hoken_TktKasanTani_m2.Enabled = False '費用請求月２
        Me.inm_Kouhi1_TktKasanTani_m2.Enabled = False '[7.公費分単価（番号1）] '費用請求月２ 
        Me.inm_Kouhi2_TktKasanTani_m2.Enabled = False '[9.公費分単価（番号2）] '費用請求月２ 
        Me.inm_Kouhi3_TktKasanTani_m2.Enabled = False '[11.公費分単価（番号3）] '費用請求月２ 
        '[5.保険分単価]
        Me.inm_Hoken_TktKasanTani_m3.Enabled = False '費用請求月３
        Me.inm_Kouhi1_TktKasanTani_m3.Enabled = False '[7.公費分単価（番号1）] '費用請求月３ 
        Me.inm_Kouhi2_TktKasanTani_m3.Enabled = False '[9.公費分単価（番号2）] '費用請求月３ 
        Me.inm_Kouhi3_TktKasanTani_m3.Enabled = False '[11.公費分単価（番号3）] '費用請求月３ 

        '[12.保険給付単位数]
        Me.inm_Hoken_BaseKasanTani_m1.Enabled = False 'ｻｰﾋﾞｽ回数
        ' Base-unit fields follow the same month and slot layout as the two groups above.
        Me.inm_Kouhi1_BaseKasanTani_m1.Enabled = False '公費１
        Me.inm_Kouhi2_BaseKasanTani_m1.Enabled = False '公費２ 
        Me.inm_Kouhi3_BaseKasanTani_m1.Enabled = False '公費３
        '[12.保険給付単位数]
        Me.inm_Hoken_BaseKasanTani_m2.Enabled = False 'ｻｰﾋﾞｽ回数
        Me.inm_Kouhi1_BaseKasanTani_m2.Enabled = False '公費１
        Me.inm_Kouhi2_BaseKasanTani_m2.Enabled = False '公費２ 
        Me.inm_Kouhi3_BaseKasanTani_m2.Enabled = False '公費３
        '[12.保険給付単位数]
        Me.inm_Hoken_BaseKasanTani_m3.Enabled = False 'ｻｰﾋﾞｽ回数
        Me.inm_Kouhi1_BaseKasanTani_m3.Enabled = False '公費１
        Me.inm_Kouhi2_BaseKasanTani_m3.Enabled = False '公費２ 
        Me.inm_Kouhi3_BaseKasanTani_m3.Enabled = False '公費３

        '発行対象選択プロパティが未設定の場合
        If icmb_Code.SelectedIndex = -1 Then

            '先頭のプロパティを選択
            icmb_Code.SelectedIndex = 0
            ' When nothing is selected, the first entry is selected and lastSelectedIndex is set
            ' to match, so later selection handling compares against row 0.
            lastSelectedIndex = 0

        End If

    End Sub

#End Region


End Class
End Namespace
