' A partial WinForms user control for an invoice summary screen. It handles the screen-switch
' clicks (return, back, next, end), three input buttons, the guide page, clearing of the shown
' amounts and the first fill of the service list and combo. Clicks run validation and check
' routines over the selected combo index, push totalInfoList and detailInfoList into styleInvoice,
' and report the outcome to the observer through observable. Shared state includes currentMode,
' lastSelectedIndex, insuranceTotalMoney, tableProcessTotal and flgNext. The combo items are built
' by SetInitialControl, and the handlers later read them by index.
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.User
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_Level As System.Windows.Forms.Label
    ''' <summary>
    ''' The three public-expense labels are blanked at the end of ClearDisplayData, together with
    ''' the other public-expense fields.
    ''' </summary>
    Public WithEvents lbl_Kouhi3_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi1_Kasan As System.Windows.Forms.Label

    ''' <summary>
    ''' Runs the parameterless constructor first so the controls exist. It then registers the
    ''' observer, which receives every later NotifyCancel, NotifyNextPage and NotifyDone call.
    ''' </summary>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        Me.New() ' この呼び出しは、Windows フォーム デザイナで必要です。

        ' Add any initialization after the InitializeComponent() call.
        Me.observable.SetObserver(observer)
        ' In Reference mode the handlers below skip every confirmation, validation and save step
        ' and only navigate.
        Me.currentMode = mode

    End Sub

#Region "ｸﾘｯｸ処理"


    ''' <summary>
    ''' Outside Reference mode, confirmation C031 names the user selection screen as the target. A
    ''' No answer keeps the user here, and any other answer cancels. Nothing on this screen is
    ''' written to styleInvoice first.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        If Not currentMode = PageMode.Reference Then
            Dim Answer As DialogResult = MessageBoxViewer.ShowDialog("C031", New String() {"利用者選択画面"})
            If Answer = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        Me.observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' Outside Reference mode, a confirmed back step discards all total info held by styleInvoice.
    ''' In Reference mode styleInvoice is left as it is. In both modes the flags are reset before
    ''' the previous page is requested.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        If Not currentMode = PageMode.Reference Then
            Dim Answer As DialogResult = MessageBoxViewer.ShowDialog("C031", New String() {"明細情報画面"})
            If Answer = Windows.Forms.DialogResult.No Then
                Return
            End If
            ' 明細情報画面から帳票のデータを削除する
            Me.styleInvoice.RemoveAllTotalInfo()
        End If
        ' フラグ初期化
        Me.flgScreenInitialize.Clear()
        Me.flgNext = False
        Me.observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    ''' Outside Reference mode, the steps run in a fixed order: capture the insurance total,
    ''' validate everything, write the days via UpdateTotalInfoForSyoguksn(True), update each total
    ''' and detail in styleInvoice, then run the public-expense checks. flgNext is set and the next
    ''' page requested only when those checks pass or the user accepts the warning.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        Try


            If Not Me.currentMode = PageMode.Reference Then
                'チェック対象の「サービス種類、事業所番号」を求める
                Dim serviceKindCode As String
                ' The code is read from the item at lastSelectedIndex, while ValidateDataAll below
                ' uses the current SelectedIndex. The item stores the code as a subitem added in
                ' SetInitialControl.
                serviceKindCode = icmb_Code.Items(lastSelectedIndex).SubItems(ENUM_ICMB_Code.ServiceKindCode).Value.ToString()
                'サービス単位が登録されている種類からインデックスを抽出する
                Dim wIndex As Integer
                ' The first TotalInfo whose service kind matches supplies insuranceTotalMoney. If
                ' none matches, the field keeps its earlier value.
                For wIndex = 0 To totalInfoList.Count - 1
                    If serviceKindCode = CType(totalInfoList(wIndex), TotalInfo).GetServiceKindCode() Then
                        Me.insuranceTotalMoney = CType(totalInfoList(wIndex), TotalInfo).GetInsuranceTotalMoney()
                        Exit For
                    End If
                Next
                '初期化
                ValidateDataAll(icmb_Code.SelectedIndex)
                '日数/証記号番号をTotalInfoにセットする
                Me.UpdateTotalInfoForSyoguksn(True)
                For Each wTotalInfo As TotalInfo In totalInfoList
                    ' For style numbers 03, 14 and 27, each entry takes the largest unit price and
                    ' the largest limit-management units from the list that creatTotallist returns
                    ' for its service kind. It is then passed to UpdateNewTotalInfo together with
                    ' the whole list. For example, list prices of 1000 and 1050 give this entry
                    ' 1050. Every other style sends each entry to UpdateTotalInfo unchanged.
                    Select Case Me.styleInvoice.GetBasicInfo.GetStyleNo
                        Case "03", "14", "27"
                            Dim list = creatTotallist(totalInfoList, wTotalInfo.GetServiceKindCode)
                            ' Max is turned into a string and then converted back to Integer or
                            ' Long by implicit conversion. The list must not be empty, because Max
                            ' throws on an empty sequence.
                            Dim maxUnitPrice As Integer = CType(list, System.Collections.IEnumerable).
                                Cast(Of Object)().Max(Function(Str As Object) CType(Str, TotalInfo).GetUnitPrice()).ToString()
                            Dim maxUnitsLimitAmountManagement As Long = CType(list, System.Collections.IEnumerable).
                                Cast(Of Object)().Max(Function(Str As Object) CType(Str, TotalInfo).GetUnitsLimitAmountManagement()).ToString()
                            wTotalInfo.SetUnitPrice(maxUnitPrice)
                            wTotalInfo.SetUnitsLimitAmountManagement(maxUnitsLimitAmountManagement)
                            styleInvoice.UpdateNewTotalInfo(wTotalInfo, totalInfoList)
                        Case Else
                            styleInvoice.UpdateTotalInfo(wTotalInfo)
                    End Select
                Next
                ' Null slots in detailInfoList are skipped, and every other entry is passed to
                ' UpdateDetailInfo.
                For Each wDetailInfo As DetailInfo In detailInfoList
                    If IsNothing(wDetailInfo) Then

                    Else
                        styleInvoice.UpdateDetailInfo(wDetailInfo)
                    End If
                Next

                '公費併用チェック・その１[B22020]
                styleInvoice.CheckUsePublicExpense()
                ' Only the weighted-amount comparison is inside this inner Try. An exception from
                ' CheckUsePublicExpense goes straight to the outer handlers, and
                ' UpdateTotalInfoForSyoguksn(False) is not run for it. On an InvoiceException, a
                ' Yes answer continues to the next page.
                Try
                    '明細算定の計算結果の整合性チェック
                    styleInvoice.ComparePublicExpenseWeightedAmount()
                Catch exp As InvoiceException
                    'エラーメッセージ
                    If MessageBoxViewer.ShowConfirmDialog(exp) = Windows.Forms.DialogResult.No Then
                        ' Every path that stays on this screen after the True call above calls the
                        ' method again with False.
                        Me.UpdateTotalInfoForSyoguksn(False)
                        Return
                    End If
                Catch exp As BusinessException
                    Me.UpdateTotalInfoForSyoguksn(False)
                    MessageBoxViewer.ShowAttentionDialog(exp)
                    Return
                End Try
            End If

            '閲覧モードのみフラグ機能停止
            Me.flgNext = True
            ' flgNext is set before the observer is notified, so the flag is already true while
            ' the page transition runs.
            Me.observable.NotifyNextPage(PageTransition.NextPage)
        Catch exp As InvalidDataException
            MessageBoxViewer.ShowDialog(exp.GetCode, exp.GetParams)
            If exp.GetControl() IsNot Nothing Then
                exp.GetControl().Focus()
            End If
        Catch exp As InvoiceException
            MessageBoxViewer.ShowWarningDialog(exp)
        Catch exp As BusinessException
            MessageBoxViewer.ShowErrorDialog(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same sequence as ClickNext. After the checks pass or are accepted, it also calls
    ''' SaveStyle and then notifies completion instead of moving to the next page. In Reference mode
    ''' it only notifies completion.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd
        Try
            ' 終了ボタン押下時には、集計等の処理をさせず、ビジネスに渡す。
            ' これは、分割請求を行った場合に、最後の明細の報酬金額の計算で、100万円の指定が確実にエラーになるため。

            If Not Me.currentMode = PageMode.Reference Then
                'チェック対象の「サービス種類、事業所番号」を求める
                Dim serviceKindCode As String
                ' This handler also uses lastSelectedIndex for the service kind, so it matches
                ' ClickNext in reading the previously selected item.
                serviceKindCode = icmb_Code.Items(lastSelectedIndex).SubItems(ENUM_ICMB_Code.ServiceKindCode).Value.ToString()
                'サービス単位が登録されている種類からインデックスを抽出する
                Dim wIndex As Integer
                For wIndex = 0 To totalInfoList.Count - 1
                    If serviceKindCode = CType(totalInfoList(wIndex), TotalInfo).GetServiceKindCode() Then
                        Me.insuranceTotalMoney = CType(totalInfoList(wIndex), TotalInfo).GetInsuranceTotalMoney()
                        Exit For
                    End If
                Next
                '初期化
                ValidateDataAll(icmb_Code.SelectedIndex)
                '日数/証記号番号をTotalInfoにセットする
                Me.UpdateTotalInfoForSyoguksn(True)
                ' The same style rule as in ClickNext applies here: styles 03, 14 and 27 take the
                ' per-kind maxima, and other styles are updated entry by entry.
                For Each wTotalInfo As TotalInfo In totalInfoList
                    Select Case Me.styleInvoice.GetBasicInfo.GetStyleNo
                        Case "03", "14", "27"
                            Dim list = creatTotallist(totalInfoList, wTotalInfo.GetServiceKindCode)
                            Dim maxUnitPrice As Integer = CType(list, System.Collections.IEnumerable).
                                Cast(Of Object)().Max(Function(Str As Object) CType(Str, TotalInfo).GetUnitPrice()).ToString()
                            Dim maxUnitsLimitAmountManagement As Long = CType(list, System.Collections.IEnumerable).
                                Cast(Of Object)().Max(Function(Str As Object) CType(Str, TotalInfo).GetUnitsLimitAmountManagement()).ToString()
                            wTotalInfo.SetUnitPrice(maxUnitPrice)
                            wTotalInfo.SetUnitsLimitAmountManagement(maxUnitsLimitAmountManagement)
                            styleInvoice.UpdateNewTotalInfo(wTotalInfo, totalInfoList)
                        Case Else
                            styleInvoice.UpdateTotalInfo(wTotalInfo)
                    End Select
                Next
                For Each wDetailInfo As DetailInfo In detailInfoList
                    If IsNothing(wDetailInfo) Then

                    Else
                        styleInvoice.UpdateDetailInfo(wDetailInfo)
                    End If
                Next

                '公費併用チェック・その１[B22020]
                styleInvoice.CheckUsePublicExpense()
                Try
                    '明細算定の計算結果の整合性チェック
                    styleInvoice.ComparePublicExpenseWeightedAmount()
                Catch exp As InvoiceException
                    'エラーメッセージ
                    If MessageBoxViewer.ShowConfirmDialog(exp) = Windows.Forms.DialogResult.No Then
                        ' A No answer reverts the day data and returns before SaveStyle, so
                        ' nothing is saved and the screen stays open.
                        Me.UpdateTotalInfoForSyoguksn(False)
                        Return
                    End If
                Catch exp As BusinessException
                    Me.UpdateTotalInfoForSyoguksn(False)
                    MessageBoxViewer.ShowAttentionDialog(exp)
                    ' After a business error, the day data is reverted and the method returns
                    ' before SaveStyle and NotifyDone.
                    Return
                End Try

                ' 書式1情報の保存
                styleInvoice.SaveStyle()
            End If

            ' 書式１における保存処理は、結局全て保存するため、終了時に一括で行う
            ' 部分的にチェックを行っているので、あえて分割するためのクラス・メソッドを再利用してもよかったが、
            ' ソース解析しにくくなるため、今回は別々にしている
            ' また、保存処理自体は、「分割請求する場合」と「しない場合」によって、処理が異なるため、
            ' それを吸収し、結果的に1回のコントローラー呼び出しを実現するだけのために、
            ' Excel出力目的とDB保存でビジネスを分けてしまうのは、問題があると考えた
            Me.observable.NotifyDone()

        Catch exp As InvalidDataException
            MessageBoxViewer.ShowDialog(exp.GetCode, exp.GetParams)
            If exp.GetControl() IsNot Nothing Then
                exp.GetControl().Focus()
            End If
        Catch exp As InvoiceException
            MessageBoxViewer.ShowWarningDialog(exp)
        Catch exp As BusinessException
            MessageBoxViewer.ShowErrorDialog(exp)
        End Try

    End Sub

#End Region

#Region "ボタン"
    ''' <summary>
    ''' Reads and checks the selected row with ValidateData1 and then CheckProcess1, then moves
    ''' focus to the input area. Unlike the navigation handlers, any other exception is caught and
    ''' shown as an error dialog.
    ''' </summary>
    Private Sub btn_AutoButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AutoButton.Click
        Try
            '読込
            ValidateData1(icmb_Code.SelectedIndex)
            '処理区分のチェックとセット
            CheckProcess1(icmb_Code.SelectedIndex)
            SetFocasInputArea()
        Catch exp As InvalidDataException
            MessageBoxViewer.ShowDialog(exp.GetCode, exp.GetParams)
            If exp.GetControl() IsNot Nothing Then
                exp.GetControl().Focus()
            End If
        Catch exp As InvoiceException
            MessageBoxViewer.ShowWarningDialog(exp)
        Catch exp As Exception
            MessageBoxViewer.ShowErrorDialog(exp)
        End Try
    End Sub

    ''' <summary>
    ''' tableProcessTotal is indexed by the combo's SelectedIndex, so its order must match the combo
    ''' items.
    ''' </summary>
    Private Sub btn_KReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_KReviseButton.Click
        Try
            '手入力ボタンが押されたときの、２種類の処理
            '手入力ボタンが押されたときの、２種類の処理
            If Me.tableProcessTotal(icmb_Code.SelectedIndex).process = DataProcess.Auto Then
                ValidateData2(icmb_Code.SelectedIndex)
            ElseIf Me.tableProcessTotal(icmb_Code.SelectedIndex).process = DataProcess.Manual Then
                ValidateData4(icmb_Code.SelectedIndex)
            End If
            '処理区分のチェックとセット
            CheckProcess2(icmb_Code.SelectedIndex)
            SetFocasInputArea()
        Catch exp As InvalidDataException
            MessageBoxViewer.ShowDialog(exp.GetCode, exp.GetParams)
            If exp.GetControl() IsNot Nothing Then
                exp.GetControl().Focus()
            End If
        Catch exp As InvoiceException
            MessageBoxViewer.ShowWarningDialog(exp)
        Catch exp As Exception
            MessageBoxViewer.ShowErrorDialog(exp)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes insuranceTotalMoney from the currently selected item before ValidateData3 and
    ''' CheckProcess3. CalcInsuranceUserWeightedAmount depends on that value and on the checked
    ''' units and amounts when it computes the user burden.
    ''' </summary>
    Private Sub btn_FReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_FReviseButton.Click
        Try
            'チェック対象の「サービス種類、事業所番号」を求める
            Dim serviceKindCode As String
            ' This reads SelectedItem, not lastSelectedIndex, and assigns the subitem value to a
            ' String by implicit conversion. If no item is selected, the resulting exception falls
            ' to the general Exception handler.
            serviceKindCode = icmb_Code.SelectedItem.SubItems(ENUM_ICMB_Code.ServiceKindCode).Value
            'サービス単位が登録されている種類からインデックスを抽出する
            Dim wIndex As Integer
            For wIndex = 0 To totalInfoList.Count - 1
                If serviceKindCode = CType(totalInfoList(wIndex), TotalInfo).GetServiceKindCode() Then
                    Me.insuranceTotalMoney = CType(totalInfoList(wIndex), TotalInfo).GetInsuranceTotalMoney()
                    Exit For
                End If
            Next
            '読込
            ValidateData3(icmb_Code.SelectedIndex)
            '処理区分のチェックとセット
            CheckProcess3(icmb_Code.SelectedIndex)
            'チェック済の「単位数/金額」より、請求者負担額を計算する
            CalcInsuranceUserWeightedAmount()
            SetFocasInputArea()

        Catch exp As InvalidDataException
            MessageBoxViewer.ShowDialog(exp.GetCode, exp.GetParams)
            If exp.GetControl() IsNot Nothing Then
                exp.GetControl().Focus()
            End If
        Catch exp As InvoiceException
            MessageBoxViewer.ShowWarningDialog(exp)
        Catch exp As Exception
            MessageBoxViewer.ShowErrorDialog(exp)
        End Try
    End Sub
#End Region

#Region "処理区分に応じて画面制御する"
    ''' <summary>
    ''' サービス種類から案内用HTMLを表示する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類</param>
    ''' <remarks></remarks>
    Private Sub SetGuide(ByVal serviceKindCode As String)
        ' Service kinds 31 and 34 get the second guide page, and every other kind, including an
        ' empty code, gets the first. Both paths are built from the HTML directory supplied by
        ' ApplicationInfo.
        Select Case serviceKindCode
            Case "31", "34"
                WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory() & "Invoice/SyukeiHoumonTsusyo2.html")
            Case Else
                WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory() & "Invoice/SyukeiHoumonTsusyo1.html")
        End Select
        ' Turning off RegisterAsDropTarget stops the browser from accepting items dropped onto it,
        ' so the guide page cannot be replaced that way.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' 画面上部の使用単位を表示する項目をクリアする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ClearDisplayData()

        ' Re-enables the service selection and the list. Inputs are emptied and given a white
        ' background, labels are emptied, and the unit combo is left with no selection.
        icmb_Code.Enabled = True                                       'サービスコード選択
        spr_List.Enabled = True

        '日数
        inm_ServiceDays.Text = String.Empty
        inm_ServiceDays.BackColor = Color.White
        '「事業所番号」を個別設定から取得し表示。
        inm_IKeikakuTani.Text = String.Empty
        inm_IKeikakuTani.BackColor = Color.White
        '制限単位数 ワーク１
        lbl_ILmtIn.Text = String.Empty
        '制限単位数 ワーク２
        lbl_ILmtOut.Text = String.Empty
        '算定済単位数 合計
        lbl_TotalUnitage.Text = String.Empty
        'サービス単位
        icmb_GTanka.SelectedIndex = -1
        '単価
        inm_Tanka.Text = String.Empty
        '「隔月請求」「特例対象」「減算無し」(減算対象なら空白)
        lbl_GRituHkn.Text = String.Empty
        '保険請求単位数
        inm_InsuranceAmountClaimed.Text = String.Empty
        inm_InsuranceAmountClaimed.BackColor = Color.White

        '請求者負担額
        inm_InsuranceUserWeightedAmount.Text = String.Empty
        inm_InsuranceUserWeightedAmount.BackColor = Color.White

        ''請求単位数
        lbl_GTniKh1.Text = String.Empty
        '減算後（請求額に集計されます）
        lbl_GRituKh1.Text = String.Empty
        '請求単位数
        inm_PublicExpenseAmountClaimed1.Text = String.Empty
        inm_PublicExpenseAmountClaimed1.BackColor = Color.White

        '請求者負担額
        inm_PublicExpenseUserWeightedAmount1.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount1.BackColor = Color.White

        ''請求単位数
        lbl_GTniKh2.Text = String.Empty
        '減算後（請求額に集計されます）
        lbl_GRituKh2.Text = String.Empty
        '請求単位数
        inm_PublicExpenseAmountClaimed2.Text = String.Empty
        inm_PublicExpenseAmountClaimed2.BackColor = Color.White

        '請求者負担額
        inm_PublicExpenseUserWeightedAmount2.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount2.BackColor = Color.White

        ''請求単位数
        lbl_GTniKh3.Text = String.Empty
        '減算後（請求額に集計されます）
        lbl_GRituKh3.Text = String.Empty
        '請求単位数
        inm_PublicExpenseAmountClaimed3.Text = String.Empty
        inm_PublicExpenseAmountClaimed3.BackColor = Color.White

        '請求者負担額
        inm_PublicExpenseUserWeightedAmount3.Text = String.Empty
        inm_PublicExpenseUserWeightedAmount3.BackColor = Color.White

        '法番号１　地域区分（法番号）
        lbl_LawNo1.Text = String.Empty
        '法番号２　地域区分（法番号）
        lbl_LawNo2.Text = String.Empty
        '法番号３　地域区分（法番号）
        lbl_LawNo3.Text = String.Empty
        'その他公費１
        lbl_Kouhi1.Text = String.Empty
        'その他公費２
        lbl_Kouhi2.Text = String.Empty
        'その他公費３
        lbl_Kouhi3.Text = String.Empty
        '公費負担率１
        lbl_BenefitRate1.Text = String.Empty
        '公費負担率２
        lbl_BenefitRate2.Text = String.Empty
        '公費負担率３
        lbl_BenefitRate3.Text = String.Empty
        '公費による自己負担額１
        lbl_OwnBurdenAmount1.Text = String.Empty
        '公費による自己負担額２
        lbl_OwnBurdenAmount2.Text = String.Empty
        '公費による自己負担額３
        lbl_OwnBurdenAmount3.Text = String.Empty
        '公費加算
        lbl_Kouhi1_Kasan.Text = String.Empty
        lbl_Kouhi2_Kasan.Text = String.Empty
        lbl_Kouhi3_Kasan.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Styleのデータをセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInitialControl()

        ' The controller looks up each service kind's name for the provision month shown in the
        ' title.
        Dim wController As New DataController

        Me.tab_List.SelectedTab = tab_p_Service

        '対象年月を表示
        Dim basicInfo As BasicInfo = Me.styleInvoice.GetBasicInfo()
        Me.ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm())
        Me.ctrl_Title.SetUserName(basicInfo.GetName())
        Me.ctrl_Title.SetStyleName(Me.styleInvoice.GetIdentificationNo().GetStyleName())

        '入力部
        '初期化
        icmb_Code.Items.Clear()
        ' Setting RowCount to 0 and then 15 discards old rows and leaves fifteen blank ones. Each
        ' time the index reaches the row count, two more rows are added, so a sixteenth kind
        ' (index 15) grows the sheet from 15 to 17 rows.
        Me.spr_List_Sheet1.RowCount = 0
        Me.spr_List_Sheet1.RowCount = 15
        Dim index As Integer
        Dim indexCombobox As Integer
        ' Distinct service kind codes in first-seen order. Each code gets one sheet row and one
        ' combo item at the same index, which lets one index address both.
        Dim total As IList = (From p In totalInfoList Select CType(p, TotalInfo).GetServiceKindCode()).Distinct.ToList
        For index = 0 To total.Count - 1
            'スプレッドシート
            If index >= spr_List.Sheets(0).RowCount Then spr_List.Sheets(0).AddRows(spr_List.Sheets(0).RowCount, 2)
            spr_List.Sheets(0).Cells(index, 0).Value = total(index).ToString()
            If Me.currentMode = PageMode.Reference Then
                ' In Reference mode every listed kind is marked with a circle in the third column.
                spr_List.Sheets(0).Cells(index, 2).Value = "○"
            End If
            ' GetServiceKind is called twice per kind with the same arguments, once for the sheet
            ' and once for the combo text.
            spr_List.Sheets(0).Cells(index, 1).Value = wController.GetServiceKind(total(index).ToString(), basicInfo.GetServiceYmm()).GetServiceKindName()
            '選択コンボボックス
            indexCombobox = icmb_Code.Items.Add(total(index).ToString() & ":" & wController.GetServiceKind(total(index).ToString(), basicInfo.GetServiceYmm()).GetServiceKindName())
            icmb_Code.Items(indexCombobox).SubItems.Add(total(index).ToString())
        Next
        ' The first item is selected only when nothing is selected, and lastSelectedIndex is set
        ' to the same item so ClickNext and ClickEnd read it. This needs at least one service
        ' kind, because index 0 does not exist in an empty combo.
        If icmb_Code.SelectedIndex = -1 Then
            icmb_Code.SelectedIndex = 0
            Me.lastSelectedIndex = 0
        End If

    End Sub

#End Region

End Class
End Namespace
