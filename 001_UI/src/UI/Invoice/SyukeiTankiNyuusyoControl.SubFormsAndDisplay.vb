' Runs the short-term admission tally screen's dialog buttons and fills its display fields. The
' emergency/special treatment handler picks a dialog by style number and button index. If the
' dialog is confirmed, it rereads totalInfoList from StyleInvoice and reapplies the quantity
' content. The handler then lets SetTradingVolumeControl decide from the first total record
' whether the trading volume group is shown. ClearDisplayData blanks every label and amount input,
' and SetInitialControl fills the title, grid, combo and public expense labels. SetDataToControl1
' shows one record's unit figures by combining totalInfoList with the three detail tables, so all
' of these depend on totalInfoList, currentMode and the detail lists staying aligned by record
' index.
Imports Business.Invoice.TO
Imports Common.BaseCommon.DateUtil
Imports Common.BaseCommon.NumUtil
Imports Common.BaseForm
Imports Common.BaseForm.Dialogs
Imports Common.Consts
Imports Common.Logger
Imports Common.Message
Imports UI.Invoice.Dialog
Imports UI.Invoice.Dialog.LateInput
Imports UI.Invoice.Dialog.LateList
Imports UI.Invoice.Dialog.TokuteiNyusyo
Imports UI.Invoice.Dialog.Kinkyu
Imports UI.Invoice.Dialog.PoorSelect

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits UserControl

#Region " 更新系処理ボタン処理 "

    ''' <summary>
    ''' 緊急時・特別診療ボタンクリック
    ''' </summary>
    ''' <param name="index"></param>
    ''' <remarks></remarks>
    Private Sub btn_KinkyuTokutei_Click(ByVal index As Integer) Handles ctrl_ScreenSwitchControl.ClickKinkyu

        ' 右クリックメニュー（単位登録）を非表示にする
        Me.mnu_ControlClose()

        ' The plan units value is captured before any dialog opens and is written back after the
        ' refresh steps at the end. The early returns on cancel skip that write-back.
        Dim NowNumber As Long = Convert.ToInt64(Me.inm_IKeikakuTani.Value)

        'ドキュメント様式による処理
        Select Case Me.StyleInvoice.GetBasicInfo.GetStyleNo
            ' Style numbers "05" and "16" share the same flow as "29" and "30" further down. The
            ' two branches differ only in the captions they give the dialog and the trading volume
            ' group (療養 here, 診療 there).
            Case "05", "16" '様式５、様式１６
                '緊急時施設療養
                If index = 1 Then
                    ' Index 1 comes from the screen switch control's ClickKinkyu event. Any other
                    ' index except 2 opens no dialog, but the caption checks and the final refresh
                    ' steps still run.
                    Dim frm As New KinkyuForm
                    frm.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                    ' On cancel the handler returns at once, so totalInfoList is not reread,
                    ' SetTradingVolumeControl and ScreenRefresh do not run, and the plan units
                    ' text is not restored.
                    If frm.IsCancel() Then
                        SetFocasInputArea()
                        Return
                    Else
                        '日付用指定情報一覧の取得
                        Me.totalInfoList = StyleInvoice.GetTotalInfoList()
                        '数量になる内容を反映
                        Me.TradingVolumeForSyoguksn()
                    End If

                    '特定治療
                ElseIf index = 2 Then
                    ' The same TokuteiForm class serves several styles. Its window title and list
                    ' group caption are overwritten before ShowDialog so that this style shows its
                    ' own wording.
                    Dim frm As New TokuteiForm

                    '"特定治療"⇒"特別療養費情報"
                    frm.Text = "特別療養費情報"
                    '一覧"⇒"特別療養一覧"　(【ボタン】登録/一覧の"⇒"削除/一覧の)
                    frm.grp_TokuteiChiryoList.Text = "特別療養一覧"

                    frm.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                    If frm.IsCancel() Then
                        SetFocasInputArea()
                        Return
                    Else
                        '日付用指定情報一覧の取得
                        Me.totalInfoList = StyleInvoice.GetTotalInfoList()

                        '数量になる内容を反映
                        Me.TradingVolumeForSyoguksn()

                    End If
                End If

                '取引量に項目の名称を表示
                If CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergency() Then
                    ' The three caption checks run in order and each later match overwrites the
                    ' earlier one. When both kinds exist, the combined caption is what remains.
                    ' When neither exists, the caption keeps its previous text.
                    grp_TradingVolume.Text = "特定治療"
                End If
                If CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                    grp_TradingVolume.Text = "特別療養"
                End If
                ' And (not AndAlso) calls both Exists methods every time. The CType casts throw
                ' InvalidCastException if StyleInvoice is not an OptionStyleInvoice.
                If CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergency() And CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                    grp_TradingVolume.Text = "特定治療・特別療養"
                End If

            ' This is the same sequence as the "05"/"16" branch, with 診療 in place of 療養 in the
            ' dialog title, list caption and trading volume captions.
            Case "29", "30" '様式５－２、様式１６－２
                '緊急時施設療養
                If index = 1 Then
                    Dim frm As New KinkyuForm
                    frm.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                    If frm.IsCancel() Then
                        SetFocasInputArea()
                        Return
                    Else
                        '日付用指定情報一覧の取得
                        Me.totalInfoList = StyleInvoice.GetTotalInfoList()
                        '数量になる内容を反映
                        Me.TradingVolumeForSyoguksn()
                    End If

                    '特定治療
                ElseIf index = 2 Then
                    Dim frm As New TokuteiForm

                    '"特定治療"⇒"特別診療"
                    frm.Text = "特別診療費情報"
                    '一覧"⇒"特別診療一覧"　(【ボタン】登録/一覧の"⇒"削除/一覧の)
                    frm.grp_TokuteiChiryoList.Text = "特別診療一覧"

                    frm.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                    If frm.IsCancel() Then
                        SetFocasInputArea()
                        Return
                    Else
                        '日付用指定情報一覧の取得
                        Me.totalInfoList = StyleInvoice.GetTotalInfoList()

                        '数量になる内容を反映
                        Me.TradingVolumeForSyoguksn()

                    End If
                End If

                '取引量に項目の名称を表示
                If CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergency() Then
                    grp_TradingVolume.Text = "特定治療"
                End If
                If CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                    grp_TradingVolume.Text = "特別診療"
                End If
                If CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsrecuperationEmergency() And CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).Existsconsulation() Then
                    grp_TradingVolume.Text = "特定治療・特別診療"
                End If
            ' For these styles the index is not checked, so either button opens TokuteiForm. The
            ' caption is set before the dialog is shown, so it stays changed even when the dialog
            ' is cancelled.
            Case "06", "17"  '様式６、様式１７
                '特定治療
                grp_TradingVolume.Text = "特定診療"
                Dim frm As New TokuteiForm
                frm.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

                If frm.IsCancel() Then
                    SetFocasInputArea()
                    Return
                Else
                    '日付用指定情報一覧の取得
                    Me.totalInfoList = StyleInvoice.GetTotalInfoList()

                    '数量になる内容を反映
                    Me.TradingVolumeForSyoguksn()

                End If
        End Select

        ' This step is reached after a confirmed dialog, or directly when the style number matches
        ' no Case. The trading volume group is decided first, and then the screen is redrawn.
        Me.SetTradingVolumeControl()
        Me.ScreenRefresh()
        Me.SetFocasInputArea()
        ' The plan units captured before the dialog are put back, because the refresh and focus
        ' steps above may replace the field's text.
        Me.inm_IKeikakuTani.Text = NowNumber.ToString
        Me.SetLabelColor()

    End Sub

    ''' <summary>
    ''' 取引量欄の制御
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTradingVolumeControl()

        '数量が０の場合は表示しない
        If CType(totalInfoList.Item(0), TotalInfo).GetInsuranceTradingVolumeUnitPrice = 0 Then
            ' Only the first total record (index 0) decides this, whatever entry the combo shows.
            ' With a zero insurance trading volume unit price, the group is hidden and
            ' flgTradingVolume is cleared.
            flgTradingVolume = False

            '取引量非表示
            grp_TradingVolume.Visible = False

            '緊急時施設療養・特定診療ボタン(介護)
            If Me.StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance = True And CType(Me.StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsTradingVolume() Then
                '緊急時施設療養
                ctrl_ScreenSwitchControl.btn_KinkyuEnabled = False
                '特定診療／特別診療(3割)
                ctrl_ScreenSwitchControl.btn_TokuteiEnabled = False
            End If

        Else
            ' In reference mode this branch changes nothing, so the group's visibility and the
            ' flag keep whatever values they had before.
            If currentMode <> PageMode.Reference Then
                flgTradingVolume = True
                grp_TradingVolume.Visible = True

                ' The trading volume inputs are filled for the record currently selected in the
                ' combo.
                SetTradingVolume(Me.icmb_Code.SelectedIndex)

                '事業所が介護の場合、保険分単価非表示
                If Me.StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance = True Then
                    ' The first argument chooses the enable pattern: 2 for a life insurance user
                    ' and 1 otherwise. Only the non-life-insurance path also re-enables the
                    ' insurance trading volume claimed amount input.
                    SetControlsEnableValue(2, Me.icmb_Code.SelectedIndex)
                Else
                    SetControlsEnableValue(1, Me.icmb_Code.SelectedIndex)
                    inm_insuranceTradingVolumeAmountClaimed.Enabled = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' 特定入所者ボタンクリック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_TokuteiNyusyo_Click() Handles ctrl_ScreenSwitchControl.ClickTokuteiNyusyo

        '右クリックメニュー（単位登録）を非表示にする
        Call Me.mnu_ControlClose()

        '特定入所者設定
        Dim frm As New TokuteiNyusyosyaForm
        ' The dialog's outcome is not checked and totalInfoList is not reread here. Whether
        ' confirmed or cancelled, the handler only returns focus to the input area.
        frm.ShowDialog(Me, Me.StyleInvoice, Me.currentMode)

        '各レコードに特定入所者情報を登録
        Me.SetFocasInputArea()
    End Sub

#End Region

#Region "画面項目の初期化、設定、ラベル色変更"

    ''' <summary>
    ''' 画面の初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearDisplayData()

        '1-3 一覧グリッド
        Me.icmb_Code.Enabled = True
        ' The combo and the list grid are re-enabled so that a cleared screen always accepts a
        ' record selection.
        Me.spr_List.Enabled = True

        '法定上限・特定上限項目欄　   条項
        Me.lbl_LawNo1.Text = String.Empty                             '条項1
        Me.lbl_LawNo2.Text = String.Empty                             '条項2
        Me.lbl_LawNo3.Text = String.Empty                             '条項3

        '法定上限・特定上限項目欄　   給付率
        Me.lbl_BenefitRate1.Text = String.Empty                                    '給付率1
        Me.lbl_BenefitRate2.Text = String.Empty                                    '給付率2
        Me.lbl_BenefitRate3.Text = String.Empty                                    '給付率3

        '法定上限・特定上限項目欄　   個人負担額
        Me.lbl_OwnBurdenAmount1.Text = String.Empty                                  '個人負担額1
        Me.lbl_OwnBurdenAmount2.Text = String.Empty                                  '個人負担額2
        Me.lbl_OwnBurdenAmount3.Text = String.Empty                                 '個人負担額3

        '保険請求欄
        '2-1      計画単位         
        Me.inm_IKeikakuTani.Text = String.Empty
        ' Each amount input gets a white background as well as empty text, so any colouring left
        ' from an earlier record does not carry over to the cleared screen.
        Me.inm_IKeikakuTani.BackColor = Color.White
        '          限度内単位
        Me.lbl_ILmtIn.Text = String.Empty
        '          限度外単位
        Me.lbl_ILmtOut.Text = String.Empty

        '法定上限・特定上限項目欄　   公費 支払番号記号
        Me.lbl_TotalLawNo1.Text = String.Empty      '公費1－1    
        Me.lbl_TotalLawNo2.Text = String.Empty      '公費1－2    
        Me.lbl_TotalLawNo3.Text = String.Empty      '公費1－3    
        ' These are the totals labels in the insurance claim section. They are emptied here and
        ' refilled elsewhere when a record is displayed.
        Me.lbl_totalUnitage.Text = String.Empty     '保険単位数  
        Me.lbl_publicExpenseUnitPrice1.Text = String.Empty      '公費付加単位1
        Me.lbl_publicExpenseUnitPrice2.Text = String.Empty      '公費付加単位2
        Me.lbl_publicExpenseUnitPrice3.Text = String.Empty      '公費付加単位3
        Me.lbl_UnitPrice.Text = String.Empty         '単価        
        Me.lbl_GRituHkn.Text = String.Empty          '地域割合保険
        Me.lbl_GRituKh1.Text = String.Empty          '地域割合公費1
        Me.lbl_GRituKh2.Text = String.Empty          '地域割合公費2
        Me.lbl_GRituKh3.Text = String.Empty          '地域割合公費3

        '2-2      単位数      単単位数欄
        '          請求額   
        Me.inm_InsuranceAmountClaimed.Text = String.Empty
        Me.inm_InsuranceAmountClaimed.BackColor = Color.White
        Me.inm_PublicExpenseAmountClaimed1.Text = String.Empty
        Me.inm_PublicExpenseAmountClaimed1.BackColor = Color.White
        Me.inm_PublicExpenseAmountClaimed2.Text = String.Empty
        Me.inm_PublicExpenseAmountClaimed2.BackColor = Color.White
        Me.inm_PublicExpenseAmountClaimed3.Text = String.Empty
        Me.inm_PublicExpenseAmountClaimed3.BackColor = Color.White

        '          利用者負担額
        Me.inm_InsuranceUserWeightedAmount.Text = String.Empty
        Me.inm_InsuranceUserWeightedAmount.BackColor = Color.White
        Me.inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
        Me.inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White
        Me.inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
        Me.inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White
        Me.inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
        Me.inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White

        '取引量項目欄　   公費 支払番号記号
        Me.lbl_TokuteiTotalLawNo1.Text = String.Empty      '公費1－1
        ' The trading volume section has its own copies of the public expense law number and
        ' regional rate labels, separate from the insurance claim section above.
        Me.lbl_TokuteiTotalLawNo2.Text = String.Empty      '公費1－2
        Me.lbl_TokuteiTotalLawNo3.Text = String.Empty      '公費1－3
        Me.lbl_TokuteiGRituHkn.Text = String.Empty         '地域割合保険
        Me.lbl_TokuteiGRituKh1.Text = String.Empty         '地域割合公費1
        Me.lbl_TokuteiGRituKh2.Text = String.Empty         '地域割合公費2
        Me.lbl_TokuteiGRituKh3.Text = String.Empty         '地域割合公費3

        '保険請求欄
        '2-1      単位数      単単位数欄
        '          請求額
        Me.inm_insuranceTradingVolumeAmountClaimed.Text = String.Empty
        ' The trading volume claimed and user-weighted amount inputs are reset the same way as the
        ' insurance claim inputs: empty text and a white background.
        Me.inm_insuranceTradingVolumeAmountClaimed.BackColor = Color.White
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeAmountClaimed1.BackColor = Color.White
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeAmountClaimed2.BackColor = Color.White
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeAmountClaimed3.BackColor = Color.White

        '          利用者負担額
        Me.inm_insuranceTradingVolumeUserWeightedAmount.Text = String.Empty
        Me.inm_insuranceTradingVolumeUserWeightedAmount.BackColor = Color.White
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.BackColor = Color.White
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.BackColor = Color.White
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = String.Empty
        Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.BackColor = Color.White

        '自己負担額の項目欄 加算の算定・在宅事務情報
        Me.lbl_Kouhi1_Kasan.Text = String.Empty              '公費1
        ' These law number labels belong to the addition calculation area and are filled per
        ' public expense slot in SetInitialControl.
        Me.lbl_Kouhi2_Kasan.Text = String.Empty              '公費2
        Me.lbl_Kouhi3_Kasan.Text = String.Empty              '公費3

    End Sub

    ''' <summary>
    ''' 画面項目の初期表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInitialControl()

        ' The controller is used only to look up service kind names for the grid and the combo.
        ' Each lookup uses the service year-month from the basic information.
        Dim cntrlr As New Controller.Invoice.DataController
        Dim basic As BasicInfo = StyleInvoice.GetBasicInfo

        'コントロール表示項目設定
        ctrl_Title.SetProvisionMonth(basic.GetServiceYmm)            '年月
        ctrl_Title.SetUserName(basic.GetName)                        '利用者名
        ctrl_Title.SetStyleName(StyleInvoice.GetIdentificationNo.GetStyleName)              '様式名

        '2009/12/09 要介護状態区分の表示追加（要介護状態中，要支援状態中，[要支援経過措置該当者]）
        '2009/12/09 要介護状態区分適用期間追加
        ctrl_Title.SetYkgjtikbn(basic.GetCareStateName)              '要介護状態区分
        ' The care state period is passed as a start date and an end date taken from the user's
        ' insurance dates.
        ctrl_Title.SetYkgjtiYmd(basic.GetUserInsuranceStartYmd, _
                                basic.GetUserInsuranceEndYmd)        '要介護状態区分期間

        '事業所情報、単位数が未入力の調整情報を設定
        SetInfo()

        ' The combo is emptied before it is rebuilt, so calling SetInitialControl again does not
        ' duplicate entries.
        Me.icmb_Code.Clear()

        '行数確保
        Me.spr_List.RowCount = 0
        ' The grid always has at least 16 rows. For example, 5 records give 16 rows, 11 of them
        ' blank, while 20 records give 20 rows.
        If Me.totalInfoList.Count <= 16 Then
            Me.spr_List.RowCount = 16
        Else
            Me.spr_List.RowCount = Me.totalInfoList.Count
        End If

        Dim i As Integer, itemNumber As Integer

        '一覧データ設定
        For i = 0 To totalInfoList.Count - 1

            ' Row i shows totalInfoList(i): cell 0 holds the service kind code and cell 1 the
            ' service kind name.
            Me.spr_List.Rows(i).Cells(0).Value = CType(totalInfoList.Item(i), TotalInfo).GetServiceKindCode    'サービス種類コード
            Me.spr_List.Rows(i).Cells(1).Value = cntrlr.GetServiceKind( _
                    CType(totalInfoList.Item(i), TotalInfo).GetServiceKindCode, Me.StyleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName()   'サービス種類名
            ' The "○" mark in cell 2 is written only in reference mode. In other modes the cell is
            ' left as the grid holds it.
            If currentMode = PageMode.Reference Then                                '対象日数
                Me.spr_List.Rows(i).Cells(2).Value = "○"
            End If

            ' コンボボックスに項目追加
            itemNumber = Me.icmb_Code.Items.Add(CType(totalInfoList.Item(i), TotalInfo).GetServiceKindCode & ":" & cntrlr.GetServiceKind(CType(totalInfoList.Item(i), TotalInfo).GetServiceKindCode, Me.StyleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName())
            ' Items are added in list order, so combo index i matches totalInfoList(i). The sub
            ' item stores the bare service kind code under the index returned by Add.
            Me.icmb_Code.SubItems.Add(itemNumber, CType(totalInfoList.Item(i), TotalInfo).GetServiceKindCode)

        Next

        ' 隠し項目の初期化
        Me.grp_TradingVolume.Visible = False
        ' The trading volume group starts hidden with its flag cleared. Only
        ' SetTradingVolumeControl turns them back on.
        flgTradingVolume = False

        '法定上限・特定上限項目欄
        If Not Me.StyleInvoice.GetBasicInfo.GetBasicPublicExpense(CShort(1)) Is Nothing Then
            ' Public expense slot 1 is looked up twice, once for the Nothing check and once to
            ' keep the object.
            Dim publicExpense As BasicPublicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(CShort(1))

            ' The labels are filled only when the law number is non-empty. Otherwise they keep
            ' their current text, which is empty if ClearDisplayData ran first.
            If publicExpense.GetLawNo <> String.Empty Then
                Me.lbl_LawNo1.Text = "法:" & publicExpense.GetLawNo       '条項
                Me.lbl_BenefitRate1.Text = publicExpense.GetBenefitRate.ToString      '給付率
                ' The "#,0" format adds thousands separators and drops decimals. For example,
                ' 12345 becomes "12,345".
                Me.lbl_OwnBurdenAmount1.Text = Format(publicExpense.GetOwnBurdenAmount, "#,0")   '個人負担額
                Me.lbl_TotalLawNo1.Text = "法:" & publicExpense.GetLawNo                '保険請求欄　公費1 条項
                Me.lbl_TokuteiTotalLawNo1.Text = "法:" & publicExpense.GetLawNo         '取引量項目欄　公費1 条項
                Me.lbl_Kouhi1_Kasan.Text = "法:" & publicExpense.GetLawNo               '加算の算定・在宅事務情報　公費1 条項
            End If

        End If

        ' Slot 2 follows the same rules as slot 1 and fills the second set of labels.
        If Not Me.StyleInvoice.GetBasicInfo.GetBasicPublicExpense(CShort(2)) Is Nothing Then
            Dim publicExpense2 As BasicPublicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(CShort(2))

            If publicExpense2.GetLawNo <> String.Empty Then
                Me.lbl_LawNo2.Text = "法:" & publicExpense2.GetLawNo       '条項
                Me.lbl_BenefitRate2.Text = publicExpense2.GetBenefitRate.ToString  '給付率
                Me.lbl_OwnBurdenAmount2.Text = Format(publicExpense2.GetOwnBurdenAmount, "#,0")   '個人負担額

                Me.lbl_TotalLawNo2.Text = "法:" & publicExpense2.GetLawNo                '保険請求欄　公費2 条項
                Me.lbl_TokuteiTotalLawNo2.Text = "法:" & publicExpense2.GetLawNo         '取引量項目欄　公費2 条項
                Me.lbl_Kouhi2_Kasan.Text = "法:" & publicExpense2.GetLawNo         '加算算定_在宅外事務情報　公費2 条項
            End If
        End If

        ' Slot 3 follows the same rules and fills the third set of labels.
        If Not Me.StyleInvoice.GetBasicInfo.GetBasicPublicExpense(CShort(3)) Is Nothing Then
            Dim publicExpense3 As BasicPublicExpense = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(CShort(3))

            If publicExpense3.GetLawNo <> String.Empty Then
                Me.lbl_LawNo3.Text = "法:" & publicExpense3.GetLawNo                    '条項
                Me.lbl_BenefitRate3.Text = publicExpense3.GetBenefitRate.ToString            '給付率
                Me.lbl_OwnBurdenAmount3.Text = Format(publicExpense3.GetOwnBurdenAmount, "#,0")       '個人負担額
                Me.lbl_TotalLawNo3.Text = "法:" & publicExpense3.GetLawNo                '保険請求欄　公費3 条項
                Me.lbl_TokuteiTotalLawNo3.Text = "法:" & publicExpense3.GetLawNo         '取引量項目欄　公費3 条項
                Me.lbl_Kouhi3_Kasan.Text = "法:" & publicExpense3.GetLawNo         '加算算定_在宅外事務情報　公費3条項
            End If
        End If

        '保険分加算単位数（1) 空制御(青にする)
        inm_Hoken_KasanTani_m1.Enabled = False
        '公費1加算単位数（1) 空制御(青にする)
        inm_Kouhi1_KasanTani_m1.Enabled = False
        '公費2加算単位数（1) 空制御(青にする)
        inm_Kouhi2_KasanTani_m1.Enabled = False
        '公費3加算単位数（1) 空制御(青にする)
        inm_Kouhi3_KasanTani_m1.Enabled = False
        '保険分加算単位数（2) 空制御(青にする)
        inm_Hoken_KasanTani_m2.Enabled = False
        '公費1加算単位数（2) 空制御(青にする)
        inm_Kouhi1_KasanTani_m2.Enabled = False
        '公費2加算単位数（2) 空制御(青にする)
        inm_Kouhi2_KasanTani_m2.Enabled = False
        '公費3加算単位数（2) 空制御(青にする)
        inm_Kouhi3_KasanTani_m2.Enabled = False
        '保険分加算単位数（3) 空制御(青にする)
        inm_Hoken_KasanTani_m3.Enabled = False
        '公費1加算単位数（3) 空制御(青にする)
        inm_Kouhi1_KasanTani_m3.Enabled = False
        '公費2加算単位数（3) 空制御(青にする)
        inm_Kouhi2_KasanTani_m3.Enabled = False
        '公費3加算単位数（3) 空制御(青にする)
        inm_Kouhi3_KasanTani_m3.Enabled = False

        '保険分加算単位数（1) 空制御(青にする)
        inm_Hoken_TktKasanTani_m1.Enabled = False
        '公費1加算単位数（1) 空制御(青にする)
        inm_Kouhi1_TktKasanTani_m1.Enabled = False
        '公費2加算単位数（1) 空制御(青にする)
        inm_Kouhi2_TktKasanTani_m1.Enabled = False
        '公費3加算単位数（1) 空制御(青にする)
        inm_Kouhi3_TktKasanTani_m1.Enabled = False
        '保険分加算単位数（2) 空制御(青にする)
        inm_Hoken_TktKasanTani_m2.Enabled = False
        '公費1加算単位数（2) 空制御(青にする)
        inm_Kouhi1_TktKasanTani_m2.Enabled = False
        '公費2加算単位数（2) 空制御(青にする)
        inm_Kouhi2_TktKasanTani_m2.Enabled = False
        '公費3加算単位数（2) 空制御(青にする)
        inm_Kouhi3_TktKasanTani_m2.Enabled = False
        '保険分加算単位数（3) 空制御(青にする)
        inm_Hoken_TktKasanTani_m3.Enabled = False
        '公費1加算単位数（3) 空制御(青にする)
        inm_Kouhi1_TktKasanTani_m3.Enabled = False
        '公費2加算単位数（3) 空制御(青にする)
        inm_Kouhi2_TktKasanTani_m3.Enabled = False
        '公費3加算単位数（3) 空制御(青にする)
        inm_Kouhi3_TktKasanTani_m3.Enabled = False

        '初期ラベル表示の空制御
        inm_Hoken_BaseKasanTani_m1.Enabled = False
        '公費1加算単位数（1) 空制御(青にする)
        inm_Kouhi1_BaseKasanTani_m1.Enabled = False
        '公費2加算単位数（1) 空制御(青にする)
        inm_Kouhi2_BaseKasanTani_m1.Enabled = False
        '公費3加算単位数（1) 空制御(青にする)
        inm_Kouhi3_BaseKasanTani_m1.Enabled = False
        '保険分加算単位数（2) 空制御(青にする)
        inm_Hoken_BaseKasanTani_m2.Enabled = False
        '公費1加算単位数（2) 空制御(青にする)
        inm_Kouhi1_BaseKasanTani_m2.Enabled = False
        '公費2加算単位数（2) 空制御(青にする)
        inm_Kouhi2_BaseKasanTani_m2.Enabled = False
        '公費3加算単位数（2) 空制御(青にする)
        inm_Kouhi3_BaseKasanTani_m2.Enabled = False
        '保険分加算単位数（3) 空制御(青にする)
        inm_Hoken_BaseKasanTani_m3.Enabled = False
        '公費1加算単位数（3) 空制御(青にする)
        inm_Kouhi1_BaseKasanTani_m3.Enabled = False
        '公費2加算単位数（3) 空制御(青にする)
        inm_Kouhi2_BaseKasanTani_m3.Enabled = False
        '公費3加算単位数（3) 空制御(青にする)
        inm_Kouhi3_BaseKasanTani_m3.Enabled = False

        '初期値設定
        If Me.icmb_Code.SelectedIndex = -1 Then
            ' When nothing is selected after the rebuild, the first entry is selected and
            ' lastSelectedIndex is kept in step with it.
            Me.icmb_Code.SelectedIndex = 0
            Me.lastSelectedIndex = 0
        End If

    End Sub

    ''' <summary>
    ''' コードに該当するレコードをコントロールに設定
    ''' </summary>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Private Sub SetDataToControl1(ByVal i As Integer)
        ' The detail lists are indexed first by slot 1 to 3 and then by record index i. Any entry
        ' may be Nothing, and the code checks for that before each use.
        Dim detailInfo1 As DetailInfo = CType(detailInfoList.Item(1).Item(i), DetailInfo)
        Dim detailInfo2 As DetailInfo = CType(detailInfoList.Item(2).Item(i), DetailInfo)
        Dim detailInfo3 As DetailInfo = CType(detailInfoList.Item(3).Item(i), DetailInfo)

        '特定治療
        Dim tkDetailInfo1 As DetailInfo = CType(tktDetailInfoList.Item(1).Item(i), DetailInfo)
        ' These detail entries for the special treatment add-ons are counted only when the normal
        ' detail for the same slot exists.
        Dim tkDetailInfo2 As DetailInfo = CType(tktDetailInfoList.Item(2).Item(i), DetailInfo)
        Dim tkDetailInfo3 As DetailInfo = CType(tktDetailInfoList.Item(3).Item(i), DetailInfo)

        '基本
        Dim baseUpDetailInfo1 As DetailInfo = CType(baseUpDetailInfoList.Item(1).Item(i), DetailInfo)
        ' These base-up detail entries follow the same rule: they count only alongside an existing
        ' normal detail for the same slot.
        Dim baseUpDetailInfo2 As DetailInfo = CType(baseUpDetailInfoList.Item(2).Item(i), DetailInfo)
        Dim baseUpDetailInfo3 As DetailInfo = CType(baseUpDetailInfoList.Item(3).Item(i), DetailInfo)

        Dim totalNum As Integer = 0 '単位数計算用

        '2-1 保険請求欄
        '制限対象外単位|計画単位数
        inm_IKeikakuTani.Text = CType(totalInfoList.Item(i), TotalInfo).GetPlanUnits.ToString

        '          限度内単位
        lbl_ILmtIn.Text = Format(CType(totalInfoList.Item(i), TotalInfo).GetUnitsLimitAmountManagement, "#,0")
        ' totalNum starts from zero for each call, so units from a previously shown record are not
        ' added in.
        totalNum = 0 '初期化
        '通常の単位数を集計
        If Not IsNothing(detailInfo1) Then
            ' The service units of every normal detail that exists for this record are summed.
            totalNum = totalNum + detailInfo1.GetServiceUnitage
        End If
        If Not IsNothing(detailInfo2) Then
            totalNum = totalNum + detailInfo2.GetServiceUnitage
        End If
        If Not IsNothing(detailInfo3) Then
            totalNum = totalNum + detailInfo3.GetServiceUnitage
        End If

        '単位数を上乗せ
        If (Not IsNothing(detailInfo1)) AndAlso (Not IsNothing(tkDetailInfo1)) Then
            ' An add-on adds units only when the normal detail in its slot exists. For example,
            ' with detail2 Nothing, tkDetailInfo2's 50 units are ignored.
            totalNum = totalNum + tkDetailInfo1.GetServiceUnitage
        End If
        If (Not IsNothing(detailInfo2)) AndAlso (Not IsNothing(tkDetailInfo2)) Then
            totalNum = totalNum + tkDetailInfo2.GetServiceUnitage
        End If
        If (Not IsNothing(detailInfo3)) AndAlso (Not IsNothing(tkDetailInfo3)) Then
            totalNum = totalNum + tkDetailInfo3.GetServiceUnitage
        End If
        If (Not IsNothing(detailInfo1)) AndAlso (Not IsNothing(baseUpDetailInfo1)) Then
            totalNum = totalNum + baseUpDetailInfo1.GetServiceUnitage
        End If
        If (Not IsNothing(detailInfo2)) AndAlso (Not IsNothing(baseUpDetailInfo2)) Then
            totalNum = totalNum + baseUpDetailInfo2.GetServiceUnitage
        End If
        If (Not IsNothing(detailInfo3)) AndAlso (Not IsNothing(baseUpDetailInfo3)) Then
            totalNum = totalNum + baseUpDetailInfo3.GetServiceUnitage
        End If

        ' Or evaluates all three checks; it is true if any normal detail exists. Outside reference
        ' mode, the out-of-limit label is the management-off units plus totalNum. For example, 100
        ' off, detail1 200, tk1 30 and baseUp1 10 give totalNum 240 and a label of "340".
        If (Not IsNothing(detailInfo1) Or Not IsNothing(detailInfo2) Or Not IsNothing(detailInfo3)) And _
                Not currentMode = PageMode.Reference Then
            lbl_ILmtOut.Text = Format(CType(totalInfoList.Item(i), TotalInfo).GetUnitsLimitAmountManagementOff + totalNum, "#,0")
        Else
            ' In reference mode, or when no normal detail exists, the label shows the
            ' management-off units alone.
            lbl_ILmtOut.Text = Format(CType(totalInfoList.Item(i), TotalInfo).GetUnitsLimitAmountManagementOff, "#,0")
        End If

        ' The unit price is stored multiplied by 100, and "/" divides as Double. For example, 1072
        ' displays as "10.72".
        lbl_UnitPrice.Text = Format((CType(totalInfoList.Item(i), TotalInfo).GetUnitPrice / 100), "#0.00")         '単価
        ' The food cost user-weighted total is shown as its plain ToString value, with no
        ' thousands separators.
        inm_foodCostUserWeightedTotal.Text = CType(totalInfoList.Item(i), TotalInfo).GetFoodCostUserWeightedTotal.ToString     '食事 利用者負担額

    End Sub

#End Region


End Class
End Namespace
