' Lets a user correct the stored amounts of one specific-admission detail row of an invoice. A
' caller opens the form through the ShowDialog overload, which stores the invoice and the row's
' sequence number. The Load handler reads that row and fills disabled reference fields with
' amounts computed from unit price, load limit and day counts. It fills the correction fields with
' the row's stored amounts. The confirm button validates the correction fields, writes them into
' the row, passes the row back to the invoice and closes; the back button closes without writing.
Imports System
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports System.Collections


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    ''' <summary>
    ''' StyleInvoice and serviceSeqNo are shared state: ShowDialog sets them, then Load, KohiControl
    ''' and the confirm handler all read them.
    ''' </summary>
    Public Class KingakuHosei

        Private observable As New InvoiceObservable

        ' 種別 
        Private StyleInvoice As OptionStyleInvoice
        Private currentMode As PageMode
        ' 明細一覧で選択された行
        Private serviceSeqNo As Short

        ' ダイアログ 戻り値用
        Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByRef styleInvoice As Business.Invoice.OptionStyleInvoice, _
            ByVal serviceSeqNo As Short) As System.Windows.Forms.DialogResult

            ' Both fields must be set before MyBase.ShowDialog, because showing the form raises
            ' Load, which reads them; opening the form through the inherited ShowDialog leaves
            ' StyleInvoice Nothing and Load stops at its first call through it.
            Me.StyleInvoice = styleInvoice
            Me.serviceSeqNo = serviceSeqNo
            Return MyBase.ShowDialog(owner)
        End Function


        ''' <summary>
        ''' Confirm: validates the six correction fields, copies them into the detail row and
        ''' commits the row to the invoice.
        ''' </summary>
        Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

            ' Every check runs before any setter, so an InvalidDataException from a check leaves
            ' the row untouched and the dialog open for another try.
            Try
                ' Each correction field's background is reset to white on every press, before any
                ' check runs.
                CType(inm_HoseiHiyoGaku, GrapeCity.Win.Editors.FieldsEditorControl).BackColor = System.Drawing.Color.White
                CType(inm_HoseiHobetsu1, GrapeCity.Win.Editors.FieldsEditorControl).BackColor = System.Drawing.Color.White
                CType(inm_HoseiHobetsu2, GrapeCity.Win.Editors.FieldsEditorControl).BackColor = System.Drawing.Color.White
                CType(inm_HoseiHobetsu3, GrapeCity.Win.Editors.FieldsEditorControl).BackColor = System.Drawing.Color.White
                CType(inm_HoseiHokenSeikyu, GrapeCity.Win.Editors.FieldsEditorControl).BackColor = System.Drawing.Color.White
                CType(inm_HoseiRiyosya, GrapeCity.Win.Editors.FieldsEditorControl).BackColor = System.Drawing.Color.White
                ' 明細（特定入所者）
                Dim ipi As SpecificImprisonedPersonDetail = StyleInvoice.GetImprisonedPersonDetail(serviceSeqNo)
                ' 金額の整合性チェック
                InvoiceDataValidator.CheckExceed(inm_HiyoGaku, inm_HoseiHiyoGaku)
                InvoiceDataValidator.CheckExceed(inm_HokenSeikyu, inm_HoseiHokenSeikyu)
                InvoiceDataValidator.CheckExceed(inm_Hobetsu1, inm_HoseiHobetsu1)
                InvoiceDataValidator.CheckExceed(inm_Hobetsu2, inm_HoseiHobetsu2)
                InvoiceDataValidator.CheckExceed(inm_Hobetsu3, inm_HoseiHobetsu3)
                InvoiceDataValidator.CheckExceed(inm_RiyosyaFtn, inm_HoseiRiyosya)

                '費用額
                InvoiceDataValidator.CheckSumMoney(inm_HoseiHiyoGaku, inm_HoseiHobetsu1, inm_HoseiHobetsu2, inm_HoseiHobetsu3, inm_HoseiHokenSeikyu, inm_HoseiRiyosya)
                ' 桁数に関する整合性チェック
                InvoiceDataValidator.Checkdigits(inm_HoseiRiyosya, GcNumberValidator1)
                ' Required の整合性チェック
                InvoiceDataValidator.CheckZero(inm_HoseiHiyoGaku)
                ' 金額
                ipi.SetAmountCost(CLng(inm_HoseiHiyoGaku.Value))
                ' 保険請求額
                ipi.SetInsuranceAmountClaimed(CLng(inm_HoseiHokenSeikyu.Value))
                ' 法別金額
                ipi.SetPublicExpenseWeightedAmount(CLng(inm_HoseiHobetsu1.Value), 1)
                ' The second argument picks public-expense slot 1 to 3, the same index Load passed
                ' to GetPublicExpenseWeightedAmount to fill these fields.
                ipi.SetPublicExpenseWeightedAmount(CLng(inm_HoseiHobetsu2.Value), 2)
                ipi.SetPublicExpenseWeightedAmount(CLng(inm_HoseiHobetsu3.Value), 3)
                ' 利用者負担額
                ipi.SetUserWeightedAmount(CLng(inm_HoseiRiyosya.Value))

                ' This is the only place the dialog commits edits; Close is reached only when this
                ' call and every check before it did not throw.
                StyleInvoice.UpdateImprisonedPersonDetail(ipi)
                ' 画面を閉じる
                Me.Close()
            Catch ive As InvalidDataException
                ' The message is chosen by the exception's code; focus then moves to the control
                ' the validator named, if it named one.
                MessageBoxViewer.ShowDialog(ive.GetCode)
                If ive.GetControl() IsNot Nothing Then
                    ive.GetControl().Focus()
                End If
            Catch be As Business.BusinessException
                ' Business errors are shown and the dialog stays open.
                MessageBoxViewer.ShowErrorDialog(be)
            End Try

        End Sub

        ''' <summary>
        ''' Closes without calling UpdateImprisonedPersonDetail, so anything typed into the
        ''' correction fields is dropped.
        ''' </summary>
        Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' KohiControl runs before the IsSpecificEntrance blocks, and those blocks can disable a
        ''' correction field that KohiControl enabled, so their setting wins. Reference fields are
        ''' computed from backUpIpi; correction fields are loaded from ipi.
        ''' </summary>
        Private Sub KingakuHosei_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            ' 法の制御
            KohiControl(0)

            Dim ipi As SpecificImprisonedPersonDetail = StyleInvoice.GetImprisonedPersonDetail(serviceSeqNo)
            '金額計算後の請求情報がキャンセルされた場合
            Dim backUpIpi As SpecificImprisonedPersonDetail = CType(ipi.Clone, SpecificImprisonedPersonDetail)
            ' Only the first total entry is used; its service kind code selects the public-expense
            ' service list.
            Dim total_list As IList = CType(StyleInvoice, AbstractStyleInvoice).GetTotalInfoList
            Dim total_info As TotalInfo = CType(total_list.Item(0), TotalInfo)
            Dim list As IList = CType(StyleInvoice, AbstractStyleInvoice).GetUsePublicExpenseServiceList(total_info.GetServiceKindCode)
            ' The list needs at least three entries, one per public-expense slot; with fewer, this
            ' indexing throws.
            Dim p_public_expense1 As PublicExpenseService = CType(list.Item(0), PublicExpenseService)
            Dim p_public_expense2 As PublicExpenseService = CType(list.Item(1), PublicExpenseService)
            Dim p_public_expense3 As PublicExpenseService = CType(list.Item(2), PublicExpenseService)

            ' 画面の金額項目に初期データをセットする

            '1の額が入力可能かどうか
            If p_public_expense1.IsSpecificEntrance() = True Then
                ' When the slot allows specific admission, its correction field is editable and
                ' its disabled reference field is drawn light green with black text.
                inm_HoseiHobetsu1.Enabled = True
                inm_Hobetsu1.DisabledBackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                inm_Hobetsu1.DisabledForeColor = Color.Black
            Else
                ' Otherwise both fields of the slot are disabled, and the reference field's fore
                ' and back colors are the same grey, so its value cannot be read.
                inm_Hobetsu1.Enabled = False
                inm_HoseiHobetsu1.Enabled = False
                inm_Hobetsu1.Enabled = False

                inm_Hobetsu1.DisabledForeColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                '使用不可時 背景色
                inm_Hobetsu1.DisabledBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            End If

            '2の額が入力可能かどうか
            If p_public_expense2.IsSpecificEntrance() = True Then
                ' Same rule as slot 1, applied to slot 2.
                inm_HoseiHobetsu2.Enabled = True
                inm_Hobetsu2.DisabledBackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                inm_Hobetsu2.DisabledForeColor = Color.Black
            Else
                inm_Hobetsu2.Enabled = False
                inm_HoseiHobetsu2.Enabled = False
                inm_Hobetsu2.Enabled = False
                inm_Hobetsu2.DisabledForeColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                '使用不可時 背景色
                inm_Hobetsu2.DisabledBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            End If

            '3の額が入力可能かどうか
            If p_public_expense3.IsSpecificEntrance() = True Then
                ' Same rule as slot 1, applied to slot 3.
                inm_HoseiHobetsu3.Enabled = True
                inm_Hobetsu3.DisabledBackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                inm_Hobetsu3.DisabledForeColor = Color.Black
            Else
                inm_Hobetsu3.Enabled = False
                inm_HoseiHobetsu3.Enabled = False
                inm_Hobetsu3.Enabled = False
                inm_Hobetsu3.DisabledForeColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                '使用不可時 背景色
                inm_Hobetsu3.DisabledBackColor = Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            End If
            ' Reference cost is unit price times days, for example 1,000 × 30 = 30,000.
            inm_HiyoGaku.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetDays)

            ' Under the life-insurance flag no insurance claim is derived: the reference claim
            ' field is greyed, and each slot is unit price times that slot's days.
            If CType(StyleInvoice, AbstractStyleInvoice).GetBasicInfo().GetUser().IsLifeInsurance() Then
                CType(inm_HokenSeikyu, GrapeCity.Win.Editors.FieldsEditorControl).DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                CType(inm_HokenSeikyu, GrapeCity.Win.Editors.FieldsEditorControl).DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                inm_Hobetsu1.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetPublicExpenseDays(1))
                inm_Hobetsu2.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetPublicExpenseDays(2))
                inm_Hobetsu3.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetPublicExpenseDays(3))
            Else
                ' Below the load limit, the whole unit price goes to public expense and the claim
                ' on the backup copy is set to 0. For example, price 500, limit 600 and 20 days in
                ' slot 1 give 10,000 in slot 1.
                If backUpIpi.GetCostUnitPrice < backUpIpi.GetAmountLoadLimit Then
                    backUpIpi.SetInsuranceAmountClaimed(0)
                    inm_Hobetsu1.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetPublicExpenseDays(1))
                    inm_Hobetsu2.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetPublicExpenseDays(2))
                    inm_Hobetsu3.Value = CDec(backUpIpi.GetCostUnitPrice * backUpIpi.GetPublicExpenseDays(3))
                Else
                    ' At or above the limit, the excess per day is claimed and each slot gets the
                    ' limit per day. With price 1,000, limit 600 and all 30 days in slot 1, the
                    ' claim is 400 × 30 = 12,000 and slot 1 is 600 × 30 = 18,000.
                    inm_HokenSeikyu.Value = CDec((backUpIpi.GetCostUnitPrice - backUpIpi.GetAmountLoadLimit) * backUpIpi.GetDays)
                    inm_Hobetsu1.Value = CDec(backUpIpi.GetAmountLoadLimit * backUpIpi.GetPublicExpenseDays(1))
                    inm_Hobetsu2.Value = CDec(backUpIpi.GetAmountLoadLimit * backUpIpi.GetPublicExpenseDays(2))
                    inm_Hobetsu3.Value = CDec(backUpIpi.GetAmountLoadLimit * backUpIpi.GetPublicExpenseDays(3))
                End If
            End If

            ' Public total is unit price times the sum of the three slots' day counts; with price
            ' 1,000 and 30 days in slot 1 that gives 30,000.
            Dim amountPublic As Long = CLng(backUpIpi.GetCostUnitPrice * (CType(backUpIpi.GetPublicExpenseDays(1) + backUpIpi.GetPublicExpenseDays(2), Short) + backUpIpi.GetPublicExpenseDays(3)))
            Dim futan As Long
            ' futan repeats the at-or-above-limit split: the claim plus the three slot amounts, so
            ' 12,000 + 18,000 = 30,000 in the example above.
            futan = CLng((backUpIpi.GetCostUnitPrice - backUpIpi.GetAmountLoadLimit) * backUpIpi.GetDays) _
                        + CLng(backUpIpi.GetAmountLoadLimit * backUpIpi.GetPublicExpenseDays(1)) _
                        + CLng(backUpIpi.GetAmountLoadLimit * backUpIpi.GetPublicExpenseDays(2)) _
                        + CLng(backUpIpi.GetAmountLoadLimit * backUpIpi.GetPublicExpenseDays(3))

            ' User share is reference cost minus the public total, or minus futan when a claim
            ' applies. In the examples that gives 30,000 − 30,000 = 0, and at price 500 with 20 of
            ' 30 days in slot 1 it gives 15,000 − 10,000 = 5,000.
            If CType(StyleInvoice, AbstractStyleInvoice).GetBasicInfo().GetUser().IsLifeInsurance() Then
                inm_RiyosyaFtn.Value = CDec(CInt(inm_HiyoGaku.Value) - amountPublic)
            Else
                If backUpIpi.GetCostUnitPrice < backUpIpi.GetAmountLoadLimit Then
                    inm_RiyosyaFtn.Value = CDec(CInt(inm_HiyoGaku.Value) - amountPublic)
                Else
                    '保険請求情報が対象となる場合
                    inm_RiyosyaFtn.Value = CDec(CInt(inm_HiyoGaku.Value) - futan)
                End If
            End If



            ' 画面の金額補正項目に初期データをセットする
            inm_HoseiHiyoGaku.Value = CDec(ipi.GetAmountCost)
            ' Under the life-insurance flag the claim correction field is disabled and not loaded
            ' from ipi, yet the confirm handler still writes whatever value this field holds into
            ' the row.
            If (CType(StyleInvoice, AbstractStyleInvoice).GetBasicInfo().GetUser().IsLifeInsurance()) Then
                CType(inm_HoseiHokenSeikyu, GrapeCity.Win.Editors.FieldsEditorControl).Enabled = False
                CType(inm_HoseiHokenSeikyu, GrapeCity.Win.Editors.FieldsEditorControl).DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                CType(inm_HoseiHokenSeikyu, GrapeCity.Win.Editors.FieldsEditorControl).DisabledForeColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
            Else
                inm_HoseiHokenSeikyu.Value = CDec(ipi.GetInsuranceAmountClaimed)
            End If
            ' 法別金額
            inm_HoseiHobetsu1.Value = CDec(ipi.GetPublicExpenseWeightedAmount(1))
            inm_HoseiHobetsu2.Value = CDec(ipi.GetPublicExpenseWeightedAmount(2))
            inm_HoseiHobetsu3.Value = CDec(ipi.GetPublicExpenseWeightedAmount(3))
            ' 利用者負担額
            inm_HoseiRiyosya.Value = CDec(ipi.GetUserWeightedAmount)


        End Sub
        ' 費用制御
        Public Sub KohiControl(ByVal value As Integer)
            ' Only value 0 has a case; any other value changes nothing. For each slot 1 to 3 whose
            ' law number is not "", the correction field is enabled with black text and the
            ' disabled reference field is drawn light green. Both labels then show the number
            ' after "法:"; otherwise both labels show the law number without the prefix and the
            ' fields keep their settings.
            Dim basicInfo As BasicInfo = CType(StyleInvoice, AbstractStyleInvoice).GetBasicInfo()
            Select Case value
                Case 0
                    If Not basicInfo.GetLawNo(1).Equals("") Then
                        CType(inm_Hobetsu1, GrapeCity.Win.Editors.FieldsEditorControl).DisabledForeColor = System.Drawing.Color.Black
                        CType(inm_Hobetsu1, GrapeCity.Win.Editors.FieldsEditorControl).DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                        CType(inm_HoseiHobetsu1, GrapeCity.Win.Editors.FieldsEditorControl).Enabled = True
                        CType(inm_HoseiHobetsu1, GrapeCity.Win.Editors.FieldsEditorControl).ForeColor = System.Drawing.Color.Black
                        ' The reference label and the correction label of a slot always receive
                        ' the same text.
                        lbl_Hobetsu1.Text = "法:" & basicInfo.GetLawNo(1)
                        lbl_HoseiHobetsu1.Text = "法:" & basicInfo.GetLawNo(1)

                    Else
                        lbl_Hobetsu1.Text = basicInfo.GetLawNo(1)
                        lbl_HoseiHobetsu1.Text = basicInfo.GetLawNo(1)
                    End If
                    If Not basicInfo.GetLawNo(2).Equals("") Then
                        CType(inm_Hobetsu2, GrapeCity.Win.Editors.FieldsEditorControl).DisabledForeColor = System.Drawing.Color.Black
                        CType(inm_Hobetsu2, GrapeCity.Win.Editors.FieldsEditorControl).DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                        CType(inm_HoseiHobetsu2, GrapeCity.Win.Editors.FieldsEditorControl).Enabled = True
                        CType(inm_HoseiHobetsu2, GrapeCity.Win.Editors.FieldsEditorControl).ForeColor = System.Drawing.Color.Black

                        lbl_Hobetsu2.Text = "法:" & basicInfo.GetLawNo(2)
                        lbl_HoseiHobetsu2.Text = "法:" & basicInfo.GetLawNo(2)
                    Else
                        lbl_Hobetsu2.Text = basicInfo.GetLawNo(2)
                        lbl_HoseiHobetsu2.Text = basicInfo.GetLawNo(2)
                    End If
                    If Not basicInfo.GetLawNo(3).Equals("") Then
                        CType(inm_Hobetsu3, GrapeCity.Win.Editors.FieldsEditorControl).DisabledForeColor = System.Drawing.Color.Black
                        CType(inm_Hobetsu3, GrapeCity.Win.Editors.FieldsEditorControl).DisabledBackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
                        CType(inm_HoseiHobetsu3, GrapeCity.Win.Editors.FieldsEditorControl).Enabled = True
                        CType(inm_HoseiHobetsu3, GrapeCity.Win.Editors.FieldsEditorControl).ForeColor = System.Drawing.Color.Black
                        lbl_Hobetsu3.Text = "法:" & basicInfo.GetLawNo(3)
                        lbl_HoseiHobetsu3.Text = "法:" & basicInfo.GetLawNo(3)
                    Else
                        lbl_Hobetsu3.Text = basicInfo.GetLawNo(3)
                        lbl_HoseiHobetsu3.Text = basicInfo.GetLawNo(3)
                    End If
            End Select

        End Sub


        ''' <summary>
        ''' Swallows the minus key so a negative cost cannot be typed into the field; every other
        ''' key reaches the control.
        ''' </summary>
        Private Sub inm_HoseiHiyoGaku_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiHiyoGaku.KeyPress
            Dim c As String = e.KeyChar.ToString()
            Select Case c
                Case "-"
                    e.Handled = True
            End Select
        End Sub

        ''' <summary>
        ''' Same minus-key rule for the insurance claim correction field.
        ''' </summary>
        Private Sub inm_HoseiHokenSeikyu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiHokenSeikyu.KeyPress
            Dim c As String = e.KeyChar.ToString()
            Select Case c
                Case "-"
                    e.Handled = True
            End Select
        End Sub

        ''' <summary>
        ''' Same minus-key rule for the user share correction field.
        ''' </summary>
        Private Sub inm_HoseiRiyosya_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiRiyosya.KeyPress
            Dim c As String = e.KeyChar.ToString()
            Select Case c
                Case "-"
                    e.Handled = True
            End Select
        End Sub

        ''' <summary>
        ''' One handler serves all three slot correction fields with the same minus-key rule.
        ''' </summary>
        Private Sub inm_HoseiHobetsu_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HoseiHobetsu3.KeyPress, inm_HoseiHobetsu2.KeyPress, inm_HoseiHobetsu1.KeyPress
            Dim c As String = e.KeyChar.ToString()
            Select Case c
                Case "-"
                    e.Handled = True
            End Select
        End Sub
    End Class
End Namespace
