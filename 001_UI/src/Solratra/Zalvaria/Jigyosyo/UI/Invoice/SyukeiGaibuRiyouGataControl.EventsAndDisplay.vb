' Runs the invoice's totals-and-external-service screen: it handles the screen-switch buttons
' (return, previous, finish) and the three calculation buttons, loads the guide page, and clears
' or fills the display. Every operation works on one position shared by icmb_Code, totalInfoList
' and detailInfoList. SetInitialControl adds combo items in list order, so the combo's selected
' index can be used to look up both lists. Edits reach styleInvoice only when finishing, and
' navigation is reported through observable. currentMode set to Reference turns off the prompts,
' validation and saving, and keeps detail unitage out of the displayed totals.
Option Strict Off
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.DataAccess
Imports Solratra.Zalvaria.Jigyosyo.UI.Util
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports GrapeCity.Win.Editors
Imports U_Common

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    ''' <summary>
    ''' 集計_外部サービス利用型　明細画面
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class SyukeiGaibuRiyouGataControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        ''' <summary>
        ''' 集計控除（自治体）ラベル
        ''' </summary>
        ''' <remarks></remarks>
        Public WithEvents lbl_Kasan_Level As Label

        ''' <summary>
        ''' 集計公費３控除ラベル
        ''' </summary>
        ''' <remarks></remarks>
        Public WithEvents lbl_Kouhi3_Kasan As Label

        ''' <summary>
        ''' 集計公費２控除ラベル
        ''' </summary>
        ''' <remarks></remarks>
        Public WithEvents lbl_Kouhi2_Kasan As Label

        ''' <summary>
        ''' 集計公費１控除ラベル
        ''' </summary>
        ''' <remarks></remarks>
        Public WithEvents lbl_Kouhi1_Kasan As Label

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="observer">観測者</param>
        ''' <param name="mode">設定モード</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)

            ' Calls the parameterless constructor first, so its setup is complete before the
            ' observer and mode are stored and before SetGuide uses the WebBrowser control.
            Me.New()

            observable.SetObserver(observer)
            ' Every handler and display routine below reads currentMode. Reference mode skips the
            ' leave prompts, validation and saving, and keeps detail unitage out of the displayed
            ' sums.
            currentMode = mode

            SetGuide()

        End Sub

        ''' <summary>
        ''' 「戻る(RCL)」ボタンクリック処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ctrl_ScreenSwitchControl_ClickReturn() _
            Handles ctrl_ScreenSwitchControl.ClickReturn

            'メッセージ（退去確認）を表示
            If currentMode <> PageMode.Reference Then
                ' Only editable modes ask before leaving. Answering No returns at once, so the
                ' observer is never notified and the screen stays open.
                If MessageBoxViewer.ShowDialog("C031", "利用者選択画面") = Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If

            ' Reached directly in reference mode, or after the user confirms in any other mode.
            observable.NotifyCancel()

        End Sub

        ''' <summary>
        ''' 「前へ(F10)」ボタンクリック処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ctrl_ScreenSwitchControl_ClickBack() _
            Handles ctrl_ScreenSwitchControl.ClickBack

            'メッセージ（退去確認）を表示
            If currentMode <> PageMode.Reference Then
                If MessageBoxViewer.ShowDialog("C031", "明細情報画面") = Windows.Forms.DialogResult.No Then
                    Return
                End If

                ' Totals are removed from styleInvoice only after the user confirms in an editable
                ' mode, so going back from reference mode leaves the style unchanged.
                styleInvoice.RemoveAllTotalInfo()
            End If

            ' The initialization flags and flgNext are reset in every mode before the
            ' previous-page notification.
            flgScreenInitialize.Clear()
            flgNext = False
            observable.NotifyNextPage(PageTransition.PrePage)

        End Sub

        ''' <summary>
        ''' 完了ボタンクリック処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ctrl_ScreenSwitchControl_ClickEnd() _
            Handles ctrl_ScreenSwitchControl.ClickEnd

            Dim total As TotalInfo
            Dim detail As DetailInfo
            Try
                ' The editable-mode order is: validate, recalculate units with
                ' UpdateTotalInfoForSyoguksn(True), push every total and every non-Nothing detail
                ' into styleInvoice, check public expense, compare weighted amounts, then
                ' SaveStyle. Any exception in this sequence skips NotifyDone, so the screen stays
                ' open.
                If currentMode <> PageMode.Reference Then
                    '未入力値チェック
                    ValidateDataAll(icmb_Code.SelectedIndex)

                    '相手型サービスが選択された項目の単位数の再計算
                    UpdateTotalInfoForSyoguksn(True)

                    '集計の保持するリストの更新
                    '全体情報の更新
                    For Each total In totalInfoList
                        styleInvoice.UpdateTotalInfo(total)
                    Next

                    '明細情報の更新
                    For Each detail In detailInfoList
                        If IsNothing(detail) Then
                            Continue For                                                         'サービス追加ボタンを押さずに
                        End If                                                                   ' 画面を推移した場合、

                        styleInvoice.UpdateDetailInfo(detail)                                    'Nothing が入るので、排除
                    Next

                    '公費利用のチェック
                    styleInvoice.CheckUsePublicExpense()

                    '――――加重平均額合計値計算―――――――――――――――
                    Try
                        ' A thrown InvoiceException is offered as a confirmation. Yes carries on
                        ' to SaveStyle, and No undoes the recalculation with
                        ' UpdateTotalInfoForSyoguksn(False) and aborts. A BusinessException always
                        ' undoes the recalculation and aborts, after the attention dialog is
                        ' shown.
                        styleInvoice.ComparePublicExpenseWeightedAmount()
                    Catch ex As InvoiceException
                        If MessageBoxViewer.ShowConfirmDialog(ex) = Windows.Forms.DialogResult.No Then
                            UpdateTotalInfoForSyoguksn(False)
                            Return
                        End If

                    Catch ex As BusinessException
                        UpdateTotalInfoForSyoguksn(False)
                        MessageBoxViewer.ShowAttentionDialog(ex)
                        Return

                    End Try
                    '終了メッセージもヴァリデーション成功時
                    '集計データがデータベースに反映される

                    '集計・集計外部 並行処理にするため、内部での内容を元に保管する為の処理。
                    styleInvoice.SaveStyle()
                End If

                ' Reached directly in reference mode, or after SaveStyle has completed in editable
                ' modes.
                observable.NotifyDone()

            Catch ex As InvalidDataException
                ' InvalidDataException carries a message code and may name the control at fault.
                ' That control gets focus so the user can correct it.
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Business.Invoice.TO.InvoiceException
                ' Invoice exceptions are shown as warnings, while business and other exceptions
                ' are shown as errors. In every case the screen stays open and the observer is not
                ' notified.
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' 自動計算ボタン押下処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_AutoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AutoButton.Click

            Try
                ' The required-value check on inm_GaibuKyufuLimit applies only when the invoice
                ' has external service detail. After that, CheckProcess1 always runs for the
                ' selected service kind.
                If styleInvoice.ExistsExternalServiceDetail Then
                    '自動計算押下時の必須チェック
                    UIDataValidator.CheckRequire(inm_GaibuKyufuLimit)
                End If

                '計算処理
                CheckProcess1(icmb_Code.SelectedIndex)
                ' Runs only when the calculation succeeded. If anything throws, focus is left to
                ' the catch blocks.
                SetFocasInputArea()

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Business.Invoice.TO.InvoiceException
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' 自動カスタマイズボタン押下処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_KReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KReviseButton.Click

            Try
                '計算処理
                If (Me.tableProcessTotal(icmb_Code.SelectedIndex).process = 1) Then
                    ValidateData2(icmb_Code.SelectedIndex)
                ElseIf (Me.tableProcessTotal(icmb_Code.SelectedIndex).process = 3) Then
                    ValidateData4(icmb_Code.SelectedIndex)
                End If
                CheckProcess2(icmb_Code.SelectedIndex)
                SetFocasInputArea()

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Business.Invoice.TO.InvoiceException
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' 手入力ボタン押下処理
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_FReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FReviseButton.Click

            ' Manual input is validated first. If ValidateData3 throws, neither the calculation
            ' nor the weighted-amount recalculation happens. Unlike the other two buttons, this
            ' one recalculates the insurance user weighted amount afterwards.
            Try
                'ヴァリデーションチェック
                ValidateData3(icmb_Code.SelectedIndex)

                '計算処理
                CheckProcess3(icmb_Code.SelectedIndex)
                CalcInsuranceUserWeightedAmount()
                SetFocasInputArea()

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Business.Invoice.TO.InvoiceException
                MessageBoxViewer.ShowWarningDialog(ex)
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' 説明書の設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetGuide()
            ' The guide path is the application's HTML directory with a fixed relative page
            ' appended. The directory string must therefore end in a separator for the path to
            ' resolve.
            WebBrowser.Navigate(Solratra.Zalvaria.Jigyosyo.Util.Info.ApplicationInfo.GetInstance.GetHtmlDirectory & "Invoice/SyukeiGaibuRiyouGata.html")
            ' Turning off drop-target registration stops a file dragged onto the browser from
            ' replacing the guide page.
            WebBrowser.RegisterAsDropTarget = False
        End Sub

        ''' <summary>
        ''' 画面表示のクリア
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClearDisplayData()

            'サービス種類コード操作可
            icmb_Code.Enabled = True

            'サービス種類相手型であっても外部サービスの入力
            spr_List.Enabled = True

            '法番号1
            lbl_LawNo1.Text = String.Empty

            '法番号2
            lbl_LawNo2.Text = String.Empty

            '法番号3
            lbl_LawNo3.Text = String.Empty

            '給付率・利用者負担率1
            lbl_BenefitRate1.Text = String.Empty

            '給付率・利用者負担率2
            lbl_BenefitRate2.Text = String.Empty

            '給付率・利用者負担率3
            lbl_BenefitRate3.Text = String.Empty

            '自己負担額 限度額管理１
            lbl_OwnBurdenAmount1.Text = String.Empty

            '自己負担額 限度額管理２
            lbl_OwnBurdenAmount2.Text = String.Empty

            '自己負担額 限度額管理外３
            lbl_OwnBurdenAmount3.Text = String.Empty

            '外部　給付限度額管理対象内単位数
            inm_GaibuKyufuLimit.Text = String.Empty
            ' Numeric entry fields get their background reset to white along with their text,
            ' while labels only lose their text. lbl_Kasan_Level is not cleared here;
            ' SetInitialControl clears it instead.
            inm_GaibuKyufuLimit.BackColor = Color.White

            '外部　限度額管理
            lbl_GaibuLimitKanriTaisyo.Text = String.Empty

            '外部　限度額管理対象外管理
            lbl_GaibuLimitKanriTaisyoGai.Text = String.Empty

            '法別　合計単位数１
            lbl_TotalLawNo1.Text = String.Empty

            '法別　合計単位数２
            lbl_TotalLawNo2.Text = String.Empty

            '法別　合計単位数３
            lbl_TotalLawNo3.Text = String.Empty

            '法別　合計単位数 ('①単位数　合計
            lbl_totalUnitage.Text = String.Empty

            '法別　公費利用外単位数＆単位数合計４
            lbl_publicExpenseUnitPrice1.Text = String.Empty

            '法別　公費利用外単位数＆単位数合計５
            lbl_publicExpenseUnitPrice2.Text = String.Empty

            '法別　公費利用外単位数＆単位数合計６
            lbl_publicExpenseUnitPrice3.Text = String.Empty

            '②単位数単価
            lbl_UnitPrice.Text = String.Empty

            '給付率(保険)
            lbl_GRituHkn.Text = String.Empty

            '給付率(公費1)
            lbl_GRituKh1.Text = String.Empty

            '給付率(公費2)
            lbl_GRituKh2.Text = String.Empty

            '給付率(公費3)
            lbl_GRituKh3.Text = String.Empty

            '保険請求額
            inm_InsuranceAmountClaimed.Text = String.Empty
            inm_InsuranceAmountClaimed.BackColor = Color.White

            '公費請求額１
            inm_PublicExpenseAmountClaimed1.Text = String.Empty
            inm_PublicExpenseAmountClaimed1.BackColor = Color.White

            '公費請求額２
            inm_PublicExpenseAmountClaimed2.Text = String.Empty
            inm_PublicExpenseAmountClaimed2.BackColor = Color.White

            '公費請求額３
            inm_PublicExpenseAmountClaimed3.Text = String.Empty
            inm_PublicExpenseAmountClaimed3.BackColor = Color.White

            '保険加重平均額（利用者負担)
            inm_InsuranceUserWeightedAmount.Text = String.Empty
            inm_InsuranceUserWeightedAmount.BackColor = Color.White

            '公費加重平均額１（利用者負担）
            inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
            inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White

            '公費加重平均額２（利用者負担）
            inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
            inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White

            '公費加重平均額３（利用者負担）
            inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
            inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White


            '公費1に関する控除情報を格納するラベル。
            lbl_Kouhi1_Kasan.Text = String.Empty

            '公費2に関する控除情報を格納するラベル。
            lbl_Kouhi2_Kasan.Text = String.Empty

            '公費3に関する控除情報を格納するラベル。
            lbl_Kouhi3_Kasan.Text = String.Empty
        End Sub

        ''' <summary>
        ''' 画面情報に表示
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetInitialControl()

            ' Used inside the loop to look up each service kind's display name from its code and
            ' the invoice's service year-month.
            Dim dController As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController
            Dim basicInfo As BasicInfo

            '選択タブの設定
            tab_List.SelectedTab = tab_p_Service

            'サービス提供年月
            basicInfo = styleInvoice.GetBasicInfo
            ' The title shows the service month and user name from basic info, and the style name
            ' from the identification number.
            ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm)

            'ユーザー名称
            ctrl_Title.SetUserName(basicInfo.GetName)

            '様式名
            ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)

            '控除区分
            lbl_Kasan_Level.Text = String.Empty

            'サービス種類コードコンボボックス
            icmb_Code.Items.Clear()

            'サービス種類スプレッドシート クリア
            spr_List_Sheet1.RowCount = 0
            ' Setting RowCount to 0 and then 15 discards all earlier rows and values, so the sheet
            ' always starts again from 15 blank rows.
            spr_List_Sheet1.RowCount = 15

            For idx As Integer = 0 To totalInfoList.Count - 1
                ' The sheet starts at 15 rows (0 to 14). From idx 15 on, each pass appends two
                ' rows at the end. For example, 18 entries leave 15 + 2 + 2 + 2 = 21 rows.
                If idx > 14 Then
                    spr_List.Sheets(0).AddRows(spr_List.Sheets(0).RowCount, 2)
                End If

                '　サービス種類　スプレッドシート　コード
                spr_List.Sheets(0).Cells(idx, 0).Value = DirectCast(totalInfoList(idx), TotalInfo).GetServiceKindCode()

                '　サービス種類　スプレッドシート　名称
                spr_List.Sheets(0).Cells(idx, 1).Value = dController.GetServiceKind(DirectCast(totalInfoList(idx), TotalInfo).GetServiceKindCode, styleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName

                '相手型サービス
                If currentMode = PageMode.Reference Then
                    ' In reference mode every listed service kind is marked in column 2. In other
                    ' modes that column is not written here.
                    spr_List.Sheets(0).Cells(idx, 2).Value = "○"
                End If

                'サービス種類コードコンボボックス
                Dim index As Integer = icmb_Code.Items.Add(DirectCast(totalInfoList(idx), TotalInfo).GetServiceKindCode() & ":" & dController.GetServiceKind(DirectCast(totalInfoList(idx), TotalInfo).GetServiceKindCode, styleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName())
                ' Each combo item shows "code:name" and keeps the bare code as its first sub-item.
                ' Items are added in list order, so combo index n matches totalInfoList(n) and
                ' detailInfoList(n).
                icmb_Code.Items(index).SubItems.Add(DirectCast(totalInfoList(idx), TotalInfo).GetServiceKindCode())
            Next

            '基本情報に設定されている公費情報の設定
            '法別　法番号　公費1
            '給付率　公費1
            '負担率　公費1
            If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                ' A public expense slot is displayed only when it exists and has a non-empty law
                ' number. The law labels get a "法:" prefix, and the burden amount uses "#,0"
                ' (12345 becomes "12,345").
                With styleInvoice.GetBasicInfo.GetBasicPublicExpense(1)
                    If Not .GetLawNo = String.Empty Then
                        lbl_LawNo1.Text = "法:" & .GetLawNo
                        lbl_BenefitRate1.Text = .GetBenefitRate.ToString
                        lbl_OwnBurdenAmount1.Text = Format(.GetOwnBurdenAmount, "#,0")
                        lbl_TotalLawNo1.Text = "法:" & .GetLawNo                         '法別　合計単位数1
                        lbl_Kouhi1_Kasan.Text = "法:" & .GetLawNo
                    End If
                End With
            End If

            '法別　法番号　公費2
            '給付率　公費2
            '負担率　公費2
            If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                ' Slot 2 follows the same rule as slot 1.
                With styleInvoice.GetBasicInfo.GetBasicPublicExpense(2)
                    If Not .GetLawNo = String.Empty Then
                        lbl_LawNo2.Text = "法:" & .GetLawNo
                        lbl_BenefitRate2.Text = .GetBenefitRate.ToString
                        lbl_OwnBurdenAmount2.Text = Format(.GetOwnBurdenAmount, "#,0")
                        lbl_TotalLawNo2.Text = "法:" & .GetLawNo                         '法別　合計単位数2
                        lbl_Kouhi2_Kasan.Text = "法:" & .GetLawNo
                    End If
                End With
            End If

            '法別　法番号　公費3
            '給付率　公費3
            '負担率　公費3
            If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                ' Slot 3 follows the same rule. An absent slot, or one with an empty law number,
                ' leaves its labels as this method found them.
                With styleInvoice.GetBasicInfo.GetBasicPublicExpense(3)
                    If Not .GetLawNo = String.Empty Then
                        lbl_LawNo3.Text = "法:" & .GetLawNo
                        lbl_BenefitRate3.Text = .GetBenefitRate.ToString
                        lbl_OwnBurdenAmount3.Text = Format(.GetOwnBurdenAmount, "#,0")
                        lbl_TotalLawNo3.Text = "法:" & .GetLawNo                         '法別　合計単位数3
                        lbl_Kouhi3_Kasan.Text = "法:" & .GetLawNo
                    End If
                End With
            End If


            '最初の選択インデックス番号を設定
            If icmb_Code.SelectedIndex = -1 Then
                ' Selects the first service kind only when nothing is selected yet, and records 0
                ' as the last selected index so later selection handling has a starting point.
                icmb_Code.SelectedIndex = 0
                lastSelectedIndex = 0
            End If

        End Sub

        ''' <summary>
        ''' 画面上の情報を更新(属性値に従う)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataToControl1(ByVal i As Integer)


            Dim detailWk As DetailInfo


            ' The detail at this index can be Nothing when no service was added for it, so every
            ' later use checks for that first.
            detailWk = detailInfoList(i)
            '給付限度額管理対象内単位数
            inm_GaibuKyufuLimit.Value = DirectCast(totalInfoList(i), TotalInfo).GetPlanUnits()                          ' 認定単位数の設定

            '外部　限度額管理
            lbl_GaibuLimitKanriTaisyo.Text = Format(DirectCast(totalInfoList(i), TotalInfo).GetUnitsLimitAmountManagement, "#,0") '認定単位数ー自己負担額　で逆算

            '外部　限度額管理対象外
            '＊公費関連
            lbl_GaibuLimitKanriTaisyoGai.Text = Format(0, "#,0")

            '外部　限度額管理対象外管理
            '単位数に関する内容のため、単位数を取得する
            Dim Wk As Decimal
            ' Starts from the total's units outside limit management. The detail's service unitage
            ' is added only when external service detail exists, the mode is editable and a detail
            ' is present. For example, 300 + 120 displays "420".
            Wk = DirectCast(totalInfoList(i), TotalInfo).GetUnitsLimitAmountManagementOff()
            If styleInvoice.ExistsExternalServiceDetail AndAlso currentMode <> PageMode.Reference AndAlso Not IsNothing(detailWk) Then
                Wk = Wk + detailWk.GetServiceUnitage 'サービス内容での外部サービス提供単位数を足す。
            End If
            ' Replaces the "0" written above. The unit price below is stored scaled by 100 and
            ' shown with two decimals: 1072 becomes "10.72".
            lbl_GaibuLimitKanriTaisyoGai.Text = Format(Wk, "#,0")    '＊公費関連

            '②単位数単価

            lbl_UnitPrice.Text = Format(DirectCast(totalInfoList(i), TotalInfo).GetUnitPrice / 100, "#0.00")
        End Sub

        ''' <summary>
        ''' 画面上の情報の更新（属性値によらない）
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataToControl2(ByVal i As Integer)

            Dim totalWk As TotalInfo
            Dim detailWk As DetailInfo

            ' Typed copies of the entries at the selected index. detailWk may be Nothing.
            totalWk = totalInfoList(i)
            detailWk = detailInfoList(i)

            '②単位数単価

            lbl_UnitPrice.Text = Format(DirectCast(totalInfoList(i), TotalInfo).GetUnitPrice / 100, "#0.00")

            '①単位数　合計
            '外部サービスが対象の時、単位数を足す箇所を追加
            If Not IsNothing(detailWk) And currentMode <> PageMode.Reference Then
                ' In editable mode with a detail present, the displayed total adds the detail's
                ' service unitage. For example, a total of 1,000 plus 250 shows "1,250". In
                ' reference mode, or with no detail, only the stored total is shown.
                lbl_totalUnitage.Text = Format(totalWk.GetTotalUnitage() + detailWk.GetServiceUnitage(), "#,0")
            Else
                lbl_totalUnitage.Text = Format(totalWk.GetTotalUnitage(), "#,0")
            End If

            '給付率(保険)
            lbl_GRituHkn.Text = styleInvoice.GetBasicInfo.GetInsureBenefitRate().ToString

            '保険請求額
            inm_InsuranceAmountClaimed.Value = DirectCast(totalInfoList(i), TotalInfo).GetInsuranceAmountClaimed()

            '保険加重平均額（利用者負担)
            inm_InsuranceUserWeightedAmount.Value = DirectCast(totalInfoList(i), TotalInfo).GetInsuranceUserWeightedAmount()

            '公費１
            If DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseUnitPrice(1) <> 0 Then
                '法別　公費利用外単位数＆単位数合計　公費1の設定

                If Not IsNothing(detailWk) And currentMode <> PageMode.Reference Then
                    ' Each public expense block runs only when that slot's unit price in the total
                    ' is non-zero. Otherwise the slot's labels and fields keep their previous
                    ' contents. The benefit rate is filled in only when basic info has a law
                    ' number for the slot.
                    lbl_publicExpenseUnitPrice1.Text = Format(totalWk.GetPublicExpenseUnitPrice(1) + detailWk.GetPublicExpenseServiceUnitage(1), "#,0")
                Else
                    lbl_publicExpenseUnitPrice1.Text = Format(totalWk.GetPublicExpenseUnitPrice(1), "#,0")
                End If

                '給付率(公費1)
                If styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) IsNot Nothing AndAlso styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo <> String.Empty Then
                    lbl_GRituKh1.Text = styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetBenefitRate.ToString
                End If

                '公費請求額１
                inm_PublicExpenseAmountClaimed1.Value = DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseAmountClaimed(1)

                '公費加重平均額１（利用者負担）
                inm_PublicExpenseUserWeightedAmount1.Value = DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseUserWeightedAmount(1)
            End If

            '公費２
            If DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseUnitPrice(2) <> 0 Then

                '法別　公費利用外単位数＆単位数合計　公費2の設定
                If Not IsNothing(detailWk) And currentMode <> PageMode.Reference Then
                    ' Slot 2 applies the same detail-unitage addition and the same conditions as
                    ' slot 1.
                    lbl_publicExpenseUnitPrice2.Text = Format(totalWk.GetPublicExpenseUnitPrice(2) + detailWk.GetPublicExpenseServiceUnitage(2), "#,0")
                Else
                    lbl_publicExpenseUnitPrice2.Text = Format(totalWk.GetPublicExpenseUnitPrice(2), "#,0")
                End If

                '給付率(公費2)
                If styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) IsNot Nothing AndAlso styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo <> String.Empty Then
                    lbl_GRituKh2.Text = styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetBenefitRate.ToString
                End If


                '公費請求額２
                inm_PublicExpenseAmountClaimed2.Value = DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseAmountClaimed(2)

                '公費加重平均額２（利用者負担）
                inm_PublicExpenseUserWeightedAmount2.Value = DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseUserWeightedAmount(2)
            End If

            '公費３
            If DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseUnitPrice(3) <> 0 Then

                '法別　公費利用外単位数＆単位数合計　公費3の設定
                If Not IsNothing(detailWk) And currentMode <> PageMode.Reference Then
                    ' Slot 3 applies the same rules, using index 3 for both the total and the
                    ' detail.
                    lbl_publicExpenseUnitPrice3.Text = Format(totalWk.GetPublicExpenseUnitPrice(3) + detailWk.GetPublicExpenseServiceUnitage(3), "#,0")
                Else
                    lbl_publicExpenseUnitPrice3.Text = Format(totalWk.GetPublicExpenseUnitPrice(3), "#,0")
                End If

                '給付率(公費3)
                If styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) IsNot Nothing AndAlso styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo <> String.Empty Then
                    lbl_GRituKh3.Text = styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetBenefitRate.ToString
                End If

                '公費請求額３
                inm_PublicExpenseAmountClaimed3.Value = DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseAmountClaimed(3)

                '公費加重平均額３（利用者負担）
                inm_PublicExpenseUserWeightedAmount3.Value = DirectCast(totalInfoList(i), TotalInfo).GetPublicExpenseUserWeightedAmount(3)
            End If

        End Sub

    End Class
End Namespace
