' Shows a modal dialog for correcting the amounts of one service line on an invoice. ShowDialog
' stores the invoice and service sequence number, and Load then fills two rows. The first is a
' read-only row recomputed from unit price, load limit and day counts. The second is an editable
' row holding the amounts already stored on the detail. KohiControl and the per-service checks in
' Load decide which of the three public-expense columns can be edited. On confirm, the editable
' row is validated, written back through the detail's setters and handed to the invoice, and
' setVisible swaps each field with its alternate control by background colour.
Namespace UI.Invoice
Public Class KingakuHosei

#Region " フィールド "
    Private observable As New InvoiceObservable

    ''' <summary>
    ''' 請求情報
    ''' </summary>
    Private currentStyleInvoice As Business.Invoice.OptionStyleInvoice

    ''' <summary>
    ''' 画面の動作モード
    ''' </summary>
    Private currentMode As PageMode

    ''' <summary>
    ''' サービスSEQNO
    ''' </summary>
    Private serviceSeqNo As Short
#End Region

#Region " イベントハンドラ "

    ''' <summary>
    ''' [確定]ボタン
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        ' Every validation runs before any setter, so when a check throws, the detail is left
        ' untouched, the dialog stays open and the user can correct the input and confirm again.
        Try
            '修正時に金額補正用枠の色を初期化
            inm_HoseiHiyoGaku.BackColor = Color.White
            inm_HoseiHobetsu1.BackColor = Color.White
            inm_HoseiHobetsu2.BackColor = Color.White
            inm_HoseiHobetsu3.BackColor = Color.White
            inm_HoseiHokenSeikyu.BackColor = Color.White
            inm_HoseiRiyosya.BackColor = Color.White


            ' The detail is fetched again here rather than reusing Load's clone; the corrected
            ' values are set on this instance and then passed back to the invoice.
            Dim imprisondPersonDetail As Business.Invoice.TO.SpecificImprisonedPersonDetail = currentStyleInvoice.GetImprisonedPersonDetail(serviceSeqNo)

            '自動計算エリアの費用額が補正額より大きくないことをチェック
            InvoiceDataValidator.CheckExceed(inm_HiyoGaku, inm_HoseiHiyoGaku)
            ' 自動計算エリアの保険請求額が補正額より大きくないことをチェック
            InvoiceDataValidator.CheckExceed(inm_HokenSeikyu, inm_HoseiHokenSeikyu)
            ' 自動計算エリアの公費負担額が補正額より大きくないことをチェック
            InvoiceDataValidator.CheckExceed(inm_Hobetsu1, inm_HoseiHobetsu1)
            ' 自動計算エリアの公費負担額が補正額より大きくないことをチェック
            InvoiceDataValidator.CheckExceed(inm_Hobetsu2, inm_HoseiHobetsu2)
            ' 自動計算エリアの公費負担額が補正額より大きくないことをチェック
            InvoiceDataValidator.CheckExceed(inm_Hobetsu3, inm_HoseiHobetsu3)
            ' 自動計算エリアの利用者負担額が補正額より大きくないことをチェック
            InvoiceDataValidator.CheckExceed(inm_RiyosyaFtn, inm_HoseiRiyosya)
            '金額補正内容の内訳の合計と費用額の合計が一致しているかチェック
            InvoiceDataValidator.CheckSumMoney(inm_HoseiHiyoGaku, inm_HoseiHobetsu1, inm_HoseiHobetsu2, _
                                               inm_HoseiHobetsu3, inm_HoseiHokenSeikyu, inm_HoseiRiyosya)
            '利用者負担額の桁内チェック
            InvoiceDataValidator.Checkdigits(inm_HoseiRiyosya, 6)
            '費用額をチェック
            InvoiceDataValidator.CheckZero(inm_HoseiHiyoGaku)

            ' Each control value is converted to Int64 before storing; the second argument 1 to 3
            ' selects the public-expense column, matching the Hobetsu1 to Hobetsu3 controls.
            imprisondPersonDetail.SetAmountCost(Convert.ToInt64(inm_HoseiHiyoGaku.Value))
            imprisondPersonDetail.SetInsuranceAmountClaimed(Convert.ToInt64(inm_HoseiHokenSeikyu.Value))
            imprisondPersonDetail.SetPublicExpenseWeightedAmount( _
                        Convert.ToInt64(inm_HoseiHobetsu1.Value), 1)
            imprisondPersonDetail.SetPublicExpenseWeightedAmount( _
                        Convert.ToInt64(inm_HoseiHobetsu2.Value), 2)
            imprisondPersonDetail.SetPublicExpenseWeightedAmount( _
                        Convert.ToInt64(inm_HoseiHobetsu3.Value), 3)
            imprisondPersonDetail.SetUserWeightedAmount(Convert.ToInt64(inm_HoseiRiyosya.Value))

            ' Only reached when every check passed, so the invoice never receives a partly
            ' validated detail.
            currentStyleInvoice.UpdateImprisonedPersonDetail(imprisondPersonDetail)

            Me.Close()
        Catch ex As InvalidDataException
            ' A validation failure carries a message code and, optionally, the control that
            ' failed; that control gets focus so the user lands on the value to fix.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            '業務例外
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
        ' Runs after success and after either caught failure, so the shown control of each pair is
        ' re-evaluated against the colours just reset above.
        setVisible()
    End Sub

    ''' <summary>
    ''' 「キャンセル」ボタン
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        ' Closes without writing anything to the invoice; only the confirm button updates it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Form_Load
    ''' </summary>
    Private Sub KingakuHosei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '費用額の入力不可
        inm_HiyoGaku.Enabled = False
        inm_HokenSeikyu.Enabled = False
        inm_RiyosyaFtn.Enabled = False
        ' Law-number labelling and enabling run first; the IsSpecificEntrance checks below then
        ' override them, so a column that has a law number is still disabled when its service is
        ' not a specific entrance.
        KohiControl(0)

        Dim imprisondPersonDetail As Business.Invoice.TO.SpecificImprisonedPersonDetail
        Dim imprisondPersonDetailBeforeHosei As Business.Invoice.TO.SpecificImprisonedPersonDetail = currentStyleInvoice.GetImprisonedPersonDetail(serviceSeqNo)
        ' The recomputed row works on a clone, so setting the insurance claim to 0 further down
        ' touches the clone; the correction row reads the fetched detail instead.
        imprisondPersonDetail = DirectCast(imprisondPersonDetailBeforeHosei.Clone(), Business.Invoice.TO.SpecificImprisonedPersonDetail)

        ' Only the first total-info entry is used, to obtain the service kind code that selects
        ' the public-expense service list.
        Dim totalInformation As Business.Invoice.TO.TotalInfo = DirectCast(currentStyleInvoice.GetTotalInfoList()(0), Business.Invoice.TO.TotalInfo)
        Dim kohiServiceList As IList = currentStyleInvoice.GetUsePublicExpenseServiceList(totalInformation.GetServiceKindCode())
        ' Indexes 0 to 2 are read, so the list must hold at least three entries, one per
        ' public-expense column.
        Dim kohi1 As Business.Master.TO.PublicExpenseService = DirectCast(kohiServiceList(0), Business.Master.TO.PublicExpenseService)
        Dim kohi2 As Business.Master.TO.PublicExpenseService = DirectCast(kohiServiceList(1), Business.Master.TO.PublicExpenseService)
        Dim kohi3 As Business.Master.TO.PublicExpenseService = DirectCast(kohiServiceList(2), Business.Master.TO.PublicExpenseService)
        '公費入所判定
        If kohi1.IsSpecificEntrance Then
            '公費対象の場合
            inm_HoseiHobetsu1.Enabled = True
            ' A green disabled background marks the auto-calculated public-expense value as
            ' applicable for this column.
            inm_Hobetsu1.DisabledBackColor = Color.FromArgb(192, 255, 192)
            inm_Hobetsu1.ForeColor = Color.Black
        Else
            '公費対象外の場合
            inm_Hobetsu1.Enabled = False
            inm_HoseiHobetsu1.Enabled = False
            inm_Hobetsu1.Enabled = False
            '入力不可の場合は枠色変更
            inm_Hobetsu1.DisabledBackColor = Color.FromArgb(224, 224, 224)
            ' Setting the fore colour to the same grey as the disabled background hides the value,
            ' so the column reads as blank.
            inm_Hobetsu1.ForeColor = Color.FromArgb(224, 224, 224)
        End If
        If kohi2.IsSpecificEntrance Then
            '公費対象の場合
            inm_HoseiHobetsu2.Enabled = True
            inm_Hobetsu2.DisabledBackColor = Color.FromArgb(192, 255, 192)
            inm_Hobetsu2.ForeColor = Color.Black
        Else
            '公費対象外の場合
            inm_Hobetsu2.Enabled = False
            inm_HoseiHobetsu2.Enabled = False
            inm_Hobetsu2.Enabled = False
            '入力不可の場合は枠色変更
            inm_Hobetsu2.DisabledBackColor = Color.FromArgb(224, 224, 224)
            inm_Hobetsu2.ForeColor = Color.FromArgb(224, 224, 224)
        End If
        If kohi3.IsSpecificEntrance Then
            '公費対象の場合
            inm_HoseiHobetsu3.Enabled = True
            inm_Hobetsu3.DisabledBackColor = Color.FromArgb(192, 255, 192)
            inm_Hobetsu3.ForeColor = Color.Black
        Else
            '公費対象外の場合
            inm_Hobetsu3.Enabled = False
            inm_HoseiHobetsu3.Enabled = False
            inm_Hobetsu3.Enabled = False
            '入力不可の場合は枠色変更
            inm_Hobetsu3.DisabledBackColor = Color.FromArgb(224, 224, 224)
            inm_Hobetsu3.ForeColor = Color.FromArgb(224, 224, 224)
        End If

        '費用額の再計算
        inm_HiyoGaku.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetDays()).ToString()
        ' For life-insurance users no insurance claim is computed; each public-expense column is
        ' unit price times that column's days, regardless of the load limit.
        If currentStyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
            '生保の場合
            inm_HokenSeikyu.DisabledBackColor = Color.FromArgb(224, 224, 224)
            inm_HokenSeikyu.ForeColor = Color.FromArgb(224, 224, 224)
            '生保の場合、公費負担者負担額と利用者負担額を入力不可にする制御は切り替え不可のため省略
            inm_Hobetsu1.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetPublicExpenseDays(1)).ToString()
            inm_Hobetsu2.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetPublicExpenseDays(2)).ToString()
            inm_Hobetsu3.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetPublicExpenseDays(3)).ToString()
        Else
            '生保でない場合
            If imprisondPersonDetail.GetCostUnitPrice() < imprisondPersonDetail.GetAmountLoadLimit() Then
                ' Unit price below the load limit means insurance claims nothing and public
                ' expense covers the full unit price per public-expense day; e.g. price 500, limit
                ' 600, 4 days in column 1 gives 0 and 2000.
                imprisondPersonDetail.SetInsuranceAmountClaimed(0)
                inm_HokenSeikyu.Text = imprisondPersonDetail.GetInsuranceAmountClaimed().ToString()
                inm_Hobetsu1.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetPublicExpenseDays(1)).ToString()
                inm_Hobetsu2.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetPublicExpenseDays(2)).ToString()
                inm_Hobetsu3.Text = (imprisondPersonDetail.GetCostUnitPrice() * imprisondPersonDetail.GetPublicExpenseDays(3)).ToString()
            Else
                ' Otherwise insurance pays the excess over the limit for every day and each
                ' public-expense column pays the limit per its own days; e.g. price 1000, limit
                ' 600, 10 days, 4 in column 1 gives 4000 and 2400.
                inm_HokenSeikyu.Text = ((imprisondPersonDetail.GetCostUnitPrice() - imprisondPersonDetail.GetAmountLoadLimit()) * imprisondPersonDetail.GetDays()).ToString()
                inm_Hobetsu1.Text = (imprisondPersonDetail.GetAmountLoadLimit() * imprisondPersonDetail.GetPublicExpenseDays(1)).ToString()
                inm_Hobetsu2.Text = (imprisondPersonDetail.GetAmountLoadLimit() * imprisondPersonDetail.GetPublicExpenseDays(2)).ToString()
                inm_Hobetsu3.Text = (imprisondPersonDetail.GetAmountLoadLimit() * imprisondPersonDetail.GetPublicExpenseDays(3)).ToString()
            End If
        End If

        ' Total public expense when it covers the full unit price: price times the sum of all
        ' three columns' days, used for life-insurance users and the below-limit case.
        Dim kohisei As Int64 = imprisondPersonDetail.GetCostUnitPrice() * (imprisondPersonDetail.GetPublicExpenseDays(1) + _
                                                                          imprisondPersonDetail.GetPublicExpenseDays(2) + _
                                                                          imprisondPersonDetail.GetPublicExpenseDays(3))
        ' Total of insurance plus public expense in the over-limit case; it equals the sum of the
        ' insurance and public-expense fields shown when price is at or above the limit.
        Dim futan As Int64 = (imprisondPersonDetail.GetCostUnitPrice() - imprisondPersonDetail.GetAmountLoadLimit()) * imprisondPersonDetail.GetDays() + _
                             imprisondPersonDetail.GetAmountLoadLimit() * imprisondPersonDetail.GetPublicExpenseDays(1) + _
                             imprisondPersonDetail.GetAmountLoadLimit() * imprisondPersonDetail.GetPublicExpenseDays(2) + _
                             imprisondPersonDetail.GetAmountLoadLimit() * imprisondPersonDetail.GetPublicExpenseDays(3)

        ' User burden is the cost read back from the cost field minus one of the totals above;
        ' e.g. 10 days at 1000 with limit 600 and 4 public days gives 10000 minus 6400 = 3600,
        ' while 10 days at 500 gives 5000 minus 2000 = 3000.
        If currentStyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
            '生保の場合
            inm_RiyosyaFtn.Text = (Convert.ToInt32(inm_HiyoGaku.Value) - kohisei).ToString
        Else
            '生保でない場合
            If imprisondPersonDetail.GetCostUnitPrice() < imprisondPersonDetail.GetAmountLoadLimit() Then
                'サービス単位数は保険請求限度額より小さい、即ち、保険請求額は０である場合
                inm_RiyosyaFtn.Text = (Convert.ToInt32(inm_HiyoGaku.Value) - kohisei).ToString
            Else
                'サービス単位数は制限限度額と等しいあるいは制限限度額より大きい場合
                inm_RiyosyaFtn.Text = (Convert.ToInt32(inm_HiyoGaku.Value) - futan).ToString
            End If
        End If

        '＊以下は補正額（入力用）
        inm_HoseiHiyoGaku.Text = imprisondPersonDetailBeforeHosei.GetAmountCost().ToString

        ' For life-insurance users the insurance correction field is disabled, greyed and left
        ' unfilled, so its value at confirm is whatever the control holds.
        If currentStyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
            '生保の場合
            inm_HoseiHokenSeikyu.Enabled = False
            inm_HoseiHokenSeikyu.DisabledBackColor = Color.FromArgb(224, 224, 224)
            inm_HoseiHokenSeikyu.ForeColor = Color.FromArgb(224, 224, 224)
        Else
            '生保でない場合
            inm_HoseiHokenSeikyu.Text = imprisondPersonDetailBeforeHosei.GetInsuranceAmountClaimed().ToString()
        End If

        ' Each correction field starts from the amount stored on the detail, not from the
        ' recomputed row, so the user edits existing amounts and compares them with the recomputed
        ' ones above.
        inm_HoseiHobetsu1.Text = imprisondPersonDetailBeforeHosei.GetPublicExpenseWeightedAmount(1).ToString()


        inm_HoseiHobetsu2.Text = imprisondPersonDetailBeforeHosei.GetPublicExpenseWeightedAmount(2).ToString()


        inm_HoseiHobetsu3.Text = imprisondPersonDetailBeforeHosei.GetPublicExpenseWeightedAmount(3).ToString()


        inm_HoseiRiyosya.Text = imprisondPersonDetailBeforeHosei.GetUserWeightedAmount().ToString()

        ' Called last so the pair swapping sees the colours and enabled states set throughout
        ' Load.
        setVisible()
    End Sub
#End Region

#Region "パブリック・メソッド"
    ''' <summary>
    ''' Stores the invoice and sequence number before showing the form because Load reads both;
    ''' showing the form through the base ShowDialog leaves them unset. The invoice reference is
    ''' only stored, never reassigned to the caller.
    ''' </summary>
    Public Function ShowDialog(ByVal owner As IWin32Window, _
                               ByRef styleInvoice As Business.Invoice.OptionStyleInvoice, _
                               ByVal serviceSeqNo As Short) As DialogResult

        Me.currentStyleInvoice = styleInvoice
        Me.serviceSeqNo = serviceSeqNo

        ' The base call raises Load, so both fields must already be assigned at this point.
        Return MyBase.ShowDialog(owner)
    End Function
#End Region

#Region " 内部処理 "

    ''' <summary>
    ''' 各フィールドに値を反映する
    ''' </summary>
    ''' <param name="value">呼び出し時の状態</param>
    Public Sub KohiControl(ByVal value As Integer)
        ' Reads the basic info once; the three law numbers taken from it drive labels and enabling
        ' for columns 1 to 3.
        Dim infomation As Business.Invoice.TO.BasicInfo = currentStyleInvoice.GetBasicInfo()
        Dim intoukei As Integer = value
        ' Only value 0 has a branch; any other value skips straight to setVisible.
        Select Case intoukei

            ' A non-empty law number enables the correction field and prefixes the labels with the
            ' law marker; this runs before Load's per-service checks, which may disable the column
            ' again.
            Case 0
                '初期表示の場合（公費対象の制御は別）

                If Not infomation.GetLawNo(1).Equals("") Then
                    '法制番号が入っていた場合
                    '自動計算欄の入力を許可
                    inm_Hobetsu1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                    inm_Hobetsu1.ForeColor = Color.Black
                    '金額補正内容の入力を許可
                    inm_HoseiHobetsu1.Enabled = True
                    inm_HoseiHobetsu1.ForeColor = Color.Black
                    '元情報の枠に法制番号をラベル表示
                    lbl_Hobetsu1.Text = "法:" & infomation.GetLawNo(1)
                    '補正額入力枠に法制番号をラベル表示
                    lbl_HoseiHobetsu1.Text = "法:" & infomation.GetLawNo(1)
                Else
                    '法制番号が入っていなかった場合
                    lbl_Hobetsu1.Text = infomation.GetLawNo(1)
                    ' With no law number the labels show the value as returned, without the
                    ' prefix, and the column keeps whatever enabled state it already had.
                    lbl_HoseiHobetsu1.Text = infomation.GetLawNo(1)
                End If

                If Not infomation.GetLawNo(2).Equals("") Then
                    '法制番号が入っていた場合
                    '自動計算欄の入力を許可
                    inm_Hobetsu2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                    inm_Hobetsu2.ForeColor = Color.Black
                    '金額補正内容の入力を許可
                    inm_HoseiHobetsu2.Enabled = True
                    inm_HoseiHobetsu2.ForeColor = Color.Black
                    '元情報の枠に法制番号をラベル表示
                    lbl_Hobetsu2.Text = "法:" & infomation.GetLawNo(2)
                    '補正額入力枠に法制番号をラベル表示
                    lbl_HoseiHobetsu2.Text = "法:" & infomation.GetLawNo(2)
                Else
                    '法制番号が入っていなかった場合
                    lbl_Hobetsu2.Text = infomation.GetLawNo(2)
                    lbl_HoseiHobetsu2.Text = infomation.GetLawNo(2)
                End If

                If Not infomation.GetLawNo(3).Equals("") Then
                    '法制番号が入っていた場合
                    '自動計算欄の入力を許可
                    inm_Hobetsu3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                    inm_Hobetsu3.ForeColor = Color.Black
                    '金額補正内容の入力を許可
                    inm_HoseiHobetsu3.Enabled = True
                    inm_HoseiHobetsu3.ForeColor = Color.Black
                    '元情報の枠に法制番号をラベル表示
                    lbl_Hobetsu3.Text = "法:" & infomation.GetLawNo(3)
                    '補正額入力枠に法制番号をラベル表示
                    lbl_HoseiHobetsu3.Text = "法:" & infomation.GetLawNo(3)
                Else
                    '法制番号が入ってなかった場合
                    lbl_Hobetsu3.Text = infomation.GetLawNo(3)
                    lbl_HoseiHobetsu3.Text = infomation.GetLawNo(3)
                End If

        End Select
        ' Re-evaluates the shown control of each pair after the colour changes above.
        setVisible()

    End Sub

    ''' <summary>
    ''' Swallowing the minus key means a negative cost cannot be typed; the same rule applies to
    ''' every correction field below.
    ''' </summary>
    Private Sub inm_HoseiHiyoGaku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiHiyoGaku.KeyPress
        Dim keyString As String = e.KeyChar.ToString
        Select Case keyString
            Case "-"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same minus-sign suppression for the insurance-claim correction field.
    ''' </summary>
    Private Sub inm_HoseiHokenSeikyu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiHokenSeikyu.KeyPress
        Dim keyString As String = e.KeyChar.ToString
        Select Case keyString
            Case "-"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Same minus-sign suppression for the user-burden correction field.
    ''' </summary>
    Private Sub inm_HoseiRiyosya_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiRiyosya.KeyPress
        Dim keyString As String = e.KeyChar.ToString
        Select Case keyString
            Case "-"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' One handler covers all three public-expense correction fields through its Handles list.
    ''' </summary>
    Private Sub inm_HoseiHobetsu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiHobetsu3.KeyPress, inm_HoseiHobetsu2.KeyPress, inm_HoseiHobetsu1.KeyPress
        Dim keyString As String = e.KeyChar.ToString
        Select Case keyString
            Case "-"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' 表示されているエリアを切り替える
    ''' </summary>
    Private Sub setVisible()

        ' A grey BackColor of 224,224,224 marks a field as unavailable: the field is hidden and
        ' its alternate control shown; any other colour shows the field itself.
        If inm_HiyoGaku.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HiyoGaku.Visible = False
            inm_HiyoGaku1.Visible = True
        Else
            inm_HiyoGaku.Visible = True
            inm_HiyoGaku1.Visible = False
        End If

        If inm_HokenSeikyu.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HokenSeikyu.Visible = False
            inm_HokenSeikyu1.Visible = True
        Else
            inm_HokenSeikyu.Visible = True
            inm_HokenSeikyu1.Visible = False
        End If

        ' Hobetsu1 to Hobetsu3 pair with alternates Hobetsu4 to Hobetsu6 in that order; the
        ' correction row below uses the same numbering.
        If inm_Hobetsu1.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_Hobetsu1.Visible = False
            inm_Hobetsu4.Visible = True
        Else
            inm_Hobetsu1.Visible = True
            inm_Hobetsu4.Visible = False
        End If

        If inm_Hobetsu2.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_Hobetsu2.Visible = False
            inm_Hobetsu5.Visible = True
        Else
            inm_Hobetsu2.Visible = True
            inm_Hobetsu5.Visible = False
        End If

        If inm_Hobetsu3.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_Hobetsu3.Visible = False
            inm_Hobetsu6.Visible = True
        Else
            inm_Hobetsu3.Visible = True
            inm_Hobetsu6.Visible = False
        End If

        ' The comparison uses BackColor, not the DisabledBackColor that Load sets, so only a
        ' change to BackColor moves a field to its alternate.
        If inm_RiyosyaFtn.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_RiyosyaFtn.Visible = False
            inm_RiyosyaFtn1.Visible = True
        Else
            inm_RiyosyaFtn.Visible = True
            inm_RiyosyaFtn1.Visible = False
        End If


        ' The correction row follows the same rule; confirm resets these fields to white first, so
        ' right after it each main correction field is shown.
        If inm_HoseiHiyoGaku.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HoseiHiyoGaku.Visible = False
            inm_HoseiHiyoGaku1.Visible = True
        Else
            inm_HoseiHiyoGaku.Visible = True
            inm_HoseiHiyoGaku1.Visible = False
        End If

        If inm_HoseiHokenSeikyu.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HoseiHokenSeikyu.Visible = False
            inm_HoseiHokenSeikyu1.Visible = True
        Else
            inm_HoseiHokenSeikyu.Visible = True
            inm_HoseiHokenSeikyu1.Visible = False
        End If


        If inm_HoseiHobetsu1.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HoseiHobetsu1.Visible = False
            inm_HoseiHobetsu4.Visible = True
        Else
            inm_HoseiHobetsu1.Visible = True
            inm_HoseiHobetsu4.Visible = False
        End If

        If inm_HoseiHobetsu2.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HoseiHobetsu2.Visible = False
            inm_HoseiHobetsu5.Visible = True
        Else
            inm_HoseiHobetsu2.Visible = True
            inm_HoseiHobetsu5.Visible = False
        End If

        If inm_HoseiHobetsu3.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HoseiHobetsu3.Visible = False
            inm_HoseiHobetsu6.Visible = True
        Else
            inm_HoseiHobetsu3.Visible = True
            inm_HoseiHobetsu6.Visible = False
        End If

        ' The user-burden correction field is the last pair; a new amount field needs its own pair
        ' here to take part in the swapping.
        If inm_HoseiRiyosya.BackColor = Color.FromArgb(224, 224, 224) Then
            inm_HoseiRiyosya.Visible = False
            inm_HoseiRiyosya1.Visible = True
        Else
            inm_HoseiRiyosya.Visible = True
            inm_HoseiRiyosya1.Visible = False
        End If

    End Sub

#End Region

End Class
End Namespace
