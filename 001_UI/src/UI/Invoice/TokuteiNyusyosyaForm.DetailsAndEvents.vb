' Builds and checks detail rows of type SpecificImprisonedPersonDetail on this form, and keeps the
' form's input controls in step. CreateDetail reads the unit price, limit, days and three
' public-expense day counts from the inputs. It derives the cost, insurance claim, public shares
' and user share in a fixed order, and returns Nothing after showing a message when any step
' fails. CheckTotal takes such a detail and throws WKN087 when adding it would push any running
' total of the person held by StyleInvoice past Maximum. TextChanged handlers on the three
' own-share totals recompute the public totals and record the typed amounts in selfFtn, and row
' validation on both grids cancels the row change while the entered detail is incomplete. The rest
' filters the minus key from numeric fields, swaps grey inputs for display twins, repositions the
' grids' vertical scroll bars and colours the required-field labels, reading the shared form state
' StyleInvoice, currentMode and seqNo.
#Region "Imports"

Imports Business.Invoice
Imports Business.Invoice.TO
Imports Controller.Invoice
Imports CustomControl
Imports UI.Com
Imports UI.Hlp

#End Region

Namespace UI.Invoice
Partial Public Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

#Region "Definision"

    '----------------------------------------------------------------------
    '   定義
    '----------------------------------------------------------------------

#Region "Variable"

    '----------------------------------------------------------------------
    '   変数定義
    '----------------------------------------------------------------------

    '請求内訳オプションクラス変数

    '現在のモード

    '行番号

#End Region

#Region "Controls"

#End Region

#End Region

#Region "Methods"

#Region "Detail"

    '================================================================================
    '   明細作成
    '================================================================================

    ''' <summary>
    '''入力された内容を明細クラスに詰め、返す
    ''' </summary>
    ''' <returns> 明細 </returns>
    Public Function CreateDetail() As SpecificImprisonedPersonDetail

        ' The detail is filled step by step below. Later values such as the insurance claim,
        ' public shares and user share are computed from values already stored on this object, so
        ' the order of the setter calls matters.
        Dim detail As SpecificImprisonedPersonDetail

        Try

            ' 明細作成
            detail = New SpecificImprisonedPersonDetail()

            ' リスト部
            detail.SetRecordSeqNo(seqNo)                                    ' 連番
            ' The service code label is read by position: characters 0–1 are the kind code,
            ' character 2 is skipped, and characters 3–6 are the item code. The label text must
            ' therefore be at least seven characters long, or Substring throws.
            detail.SetServiceKindCode(lbl_ServiceCodeItem.Text.Substring(0, 2))                      ' サービス種類コード
            detail.SetServiceItemCode(lbl_ServiceCodeItem.Text.Substring(3, 4))

            detail.SetCostUnitPrice(Convert.ToInt32(inm_HiyoTnk.Value))                ' 費用単価
            ' IIf evaluates both branches. When the limit field is blank, the chosen branch is
            ' Nothing, which CInt turns into 0, so a missing limit acts as a limit of zero in
            ' every calculation below.
            detail.SetAmountLoadLimit(CInt(IIf(inm_FtnGendoGaku.Text = "", Nothing, inm_FtnGendoGaku.Value)))       ' 負担限度額
            detail.SetDays(Convert.ToInt16(inm_TeikyoDaysuu.Value))                        ' 日数

            ' An insurance claim is computed here only for non–life-insurance users. For
            ' life-insurance users the claim stays as the detail object holds it.
            If Not StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then

                ' The claim is the part of the unit price above the limit, times the days, and is
                ' never negative. For example, price 1500, limit 1000 and 10 days give (1500 −
                ' 1000) × 10 = 5000, while price 800 with limit 1000 gives 0.
                If (detail.GetCostUnitPrice() < detail.GetAmountLoadLimit()) Then

                    detail.SetInsuranceAmountClaimed(0)                     ' 保険請求額

                Else
                    detail.SetInsuranceAmountClaimed((detail.GetCostUnitPrice() - detail.GetAmountLoadLimit()) * detail.GetDays())

                End If

            End If

            detail.SetAmountCost(CLng(IIf(inm_HiyoGaku.Text = "", Nothing, inm_HiyoGaku.Value)))                   ' 費用額

            ' Cost is the unit price times the days, e.g. 1500 × 10 = 15000.
            detail.SetAmountCost(detail.GetCostUnitPrice() * detail.GetDays())                 ' 費用額

            ' For life-insurance users, each of the three public shares is the full unit price
            ' times that slot's public-expense days, with no limit applied. Slots 1 to 3 match the
            ' fields inm_Kohi1 to inm_Kohi3.
            If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then

                detail.SetPublicExpenseDays(Convert.ToInt16(inm_Kohi1.Value), 1)                     ' 公費日数１
                detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(1), 1) ' 公費負担額１
                detail.SetPublicExpenseDays(Convert.ToInt16(inm_Kohi2.Value), 2)                    ' 公費日数２
                detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(2), 2) ' 公費負担額２
                detail.SetPublicExpenseDays(Convert.ToInt16(inm_Kohi3.Value), 3)                     ' 公費日数３
                detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(3), 3) ' 公費負担額３

            Else
                detail.SetPublicExpenseDays(Convert.ToInt16(inm_Kohi1.Value), 1)                     ' 公費日数１
                detail.SetPublicExpenseDays(Convert.ToInt16(inm_Kohi2.Value), 2)                    ' 公費日数２
                detail.SetPublicExpenseDays(Convert.ToInt16(inm_Kohi3.Value), 3)                     ' 公費日数３

                ' Otherwise the per-day public share is the smaller of the unit price and the
                ' limit. Price 800 under limit 1000 uses 800 per day, while price 1500 with limit
                ' 1000 uses 1000, so 4 public days in slot 1 give 4000.
                If (detail.GetCostUnitPrice() < detail.GetAmountLoadLimit()) Then

                    detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(1), 1) ' 公費負担額１
                    detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(2), 2) ' 公費負担額２
                    detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(3), 3) ' 公費負担額３

                Else
                    detail.SetPublicExpenseWeightedAmount(detail.GetAmountLoadLimit() * detail.GetPublicExpenseDays(1), 1) ' 公費負担額１
                    detail.SetPublicExpenseWeightedAmount(detail.GetAmountLoadLimit() * detail.GetPublicExpenseDays(2), 2) ' 公費負担額２
                    detail.SetPublicExpenseWeightedAmount(detail.GetAmountLoadLimit() * detail.GetPublicExpenseDays(3), 3) ' 公費負担額３

                End If

            End If

            detail.SetUserWeightedAmount(Convert.ToInt64(inm_RiyosyaFtn.Value))


            ' The user share is what remains of the cost after the insurance claim and the three
            ' public shares. With cost 15000, claim 5000 and a single public share of 4000, it is
            ' 15000 − 9000 = 6000.
            detail.SetUserWeightedAmount(detail.GetAmountCost() - (detail.GetInsuranceAmountClaimed() + detail.GetPublicExpenseWeightedAmount(1) + detail.GetPublicExpenseWeightedAmount(2) + detail.GetPublicExpenseWeightedAmount(3)))         ' 利用者負担額

            Dim dataCon As New DataController
            ' The care service is looked up through a new DataController, from the two codes split
            ' off the label plus the service year-month held by StyleInvoice.
            detail.SetCareService(dataCon.GetCareService(detail.GetServiceKindCode, detail.GetServiceItemCode(), StyleInvoice.GetServiceYmm))

            ' This is reached only when every step succeeded; each failure path below returns
            ' Nothing instead. Callers must test for Nothing before passing the result on, because
            ' CheckTotal reads the detail without a null test.
            CreateDetail = detail

        Catch ex As InvalidDataException

            ' A validation failure shows the message for the exception's code and, when a control
            ' is attached, moves focus to it so the user lands on the field to correct.
            MessageBoxViewer.ShowDialog(ex.GetCode())

            If (ex.GetControl() IsNot Nothing) Then

                ex.GetControl().Focus()

            End If

            CreateDetail = Nothing

        Catch be As Business.BusinessException

            ' Business errors get the standard error dialog and also yield Nothing.
            MessageBoxViewer.ShowErrorDialog(be)

            CreateDetail = Nothing

        End Try

    End Function

#End Region

#Region "Total"

    '================================================================================
    '   合計部作成
    '================================================================================

    ''' <summary>
    ''' 項目の合計値と追加する値をチェック
    ''' </summary>
    ''' <param name="detail">入力値</param>
    Public Sub CheckTotal(ByVal detail As SpecificImprisonedPersonDetail)

        ' Totals gathered so far come from the person held by StyleInvoice. When there is none, no
        ' check is made and the sub returns without a message.
        Dim imprisonedPerson As SpecificImprisonedPerson = StyleInvoice.GetImprisonedPerson

        If imprisonedPerson IsNot Nothing Then

            Try
                ' A one-element argument array for the message, holding the caption of the label
                ' whose total would exceed Maximum.
                Dim fields(0) As String

                ' Six totals are checked in turn: cost, insurance claim, public shares 1–3 and
                ' user share. Each is the stored total plus this detail's value, compared against
                ' Maximum. The first one over Maximum stops the checks with WKN087 naming its
                ' label, and a sum exactly equal to Maximum passes.
                If (imprisonedPerson.GetCostAmountTotal() + detail.GetAmountCost()) > Maximum Then

                    fields(0) = lbl_HiyoGaku.Text
                    Throw New InvalidDataException("WKN087", fields)

                End If
                If (imprisonedPerson.GetInsuranceAmountClaimedTotal() + detail.GetInsuranceAmountClaimed()) > Maximum Then

                    fields(0) = lbl_HokenSeikyu.Text
                    Throw New InvalidDataException("WKN087", fields)

                End If

                If (imprisonedPerson.GetPublicExpenseAmountClaimed(1) + detail.GetPublicExpenseWeightedAmount(1)) > Maximum Then

                    fields(0) = lbl_GokeiHobetsu1.Text
                    Throw New InvalidDataException("WKN087", fields)

                End If

                If (imprisonedPerson.GetPublicExpenseAmountClaimed(2) + detail.GetPublicExpenseWeightedAmount(2)) > Maximum Then

                    fields(0) = lbl_GokeiHobetsu2.Text
                    Throw New InvalidDataException("WKN087", fields)

                End If

                If (imprisonedPerson.GetPublicExpenseAmountClaimed(3) + detail.GetPublicExpenseWeightedAmount(3)) > Maximum Then

                    fields(0) = lbl_GokeiHobetsu3.Text
                    Throw New InvalidDataException("WKN087", fields)

                End If

                If (imprisonedPerson.GetUserWeightedAmountTotal() + detail.GetUserWeightedAmount()) > Maximum Then

                    fields(0) = lbl_RiyosyaFtn.Text
                    Throw New InvalidDataException("WKN087", fields)

                End If


            Catch ex As InvalidDataException

                ' Validation errors are rethrown, so the caller receives them and has to show
                ' them; this sub displays nothing for them.
                Throw ex

            Catch be As Business.BusinessException

                ' Business errors are shown here and swallowed, so in that case the caller sees a
                ' normal return.
                MessageBoxViewer.ShowErrorDialog(be)

            End Try

        End If

    End Sub

#End Region

#End Region

#Region "Event"

    ''' <summary>
    ''' These three helpers set a public-expense column's displayed total to the stored load total
    ''' for slot 1, 2 or 3, minus the given amount. They dereference the person in StyleInvoice
    ''' without a check, so one must be loaded before they are called.
    ''' </summary>
    Private Sub selfFtnTotal1(ByVal value As Long)
        inm_GokeiHobetsu1.Text = (StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(1) - value).ToString()
    End Sub

    Private Sub selfFtnTotal2(ByVal value As Long)
        inm_GokeiHobetsu2.Text = (StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(2) - value).ToString()
    End Sub

    Private Sub selfFtnTotal3(ByVal value As Long)
        inm_GokeiHobetsu3.Text = (StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(3) - value).ToString()
    End Sub

    Private Sub inm_GokeiHnninFtnGk1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles inm_GokeiHnninFtnGk1.TextChanged

        ' Text can change before an invoice or its person is set. This guard makes such changes do
        ' nothing instead of failing.
        If StyleInvoice Is Nothing OrElse StyleInvoice.GetImprisonedPerson Is Nothing Then
            Exit Sub
        End If
        ' The typed text is parsed with its commas removed, using Val, which reads the leading
        ' number and gives 0 for text that does not start with one. With a stored slot-1 load
        ' total of 5000 and the text "1,200", the slot-1 total field shows 3800.
        inm_GokeiHobetsu1.Text = CDec(StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(1) - Val(Replace(inm_GokeiHnninFtnGk1.Text, ",", ""))).ToString()

        ' The parsed amount is also kept in selfFtn: index 0 belongs to slot 1, and indexes 1 and
        ' 2 belong to slots 2 and 3 in the handlers below.
        selfFtn(0) = Val(Replace(inm_GokeiHnninFtnGk1.Text, ",", ""))

    End Sub

    Private Sub inm_GokeiHnninFtnGk2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles inm_GokeiHnninFtnGk2.TextChanged

        If StyleInvoice Is Nothing OrElse StyleInvoice.GetImprisonedPerson Is Nothing Then
            Exit Sub
        End If
        inm_GokeiHobetsu2.Text = CDec(StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(2) - Val(Replace(inm_GokeiHnninFtnGk2.Text, ",", ""))).ToString()

        selfFtn(1) = Val(Replace(inm_GokeiHnninFtnGk2.Text, ",", ""))

    End Sub

    Private Sub inm_GokeiHnninFtnGk3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles inm_GokeiHnninFtnGk3.TextChanged

        If StyleInvoice Is Nothing OrElse StyleInvoice.GetImprisonedPerson Is Nothing Then
            Exit Sub
        End If
        inm_GokeiHobetsu3.Text = CDec(StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(3) - Val(Replace(inm_GokeiHnninFtnGk3.Text, ",", ""))).ToString()

        selfFtn(2) = Val(Replace(inm_GokeiHnninFtnGk3.Text, ",", ""))

    End Sub

    ' 単価
    Private Sub inm_HiyoTnk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HiyoTnk.KeyPress
        ' Marking the minus key as handled keeps it from reaching the field, so a minus sign
        ' cannot be typed into the unit price. The same filter is repeated for the other numeric
        ' fields below.
        If e.KeyChar.ToString.Equals("-") Then
            e.Handled = True
        End If
    End Sub

    ' 負担限度額
    Private Sub inm_FtnGendoGaku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_FtnGendoGaku.KeyPress
        If e.KeyChar.ToString.Equals("-") Then
            e.Handled = True
        End If
    End Sub

    ' 提供日数
    Private Sub inm_TeikyoDaysuu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TeikyoDaysuu.KeyPress
        If e.KeyChar.ToString.Equals("-") Then
            e.Handled = True
        End If
    End Sub

    ' No.1～3
    Private Sub inm_Kohi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kohi3.KeyPress, inm_Kohi2.KeyPress, inm_Kohi1.KeyPress
        If e.KeyChar.ToString.Equals("-") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all three own-share total fields, whose TextChanged handlers above also
    ''' update the public totals.
    ''' </summary>
    Private Sub inm_GokeiHonninFtnGk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_GokeiHnninFtnGk1.KeyPress, inm_GokeiHnninFtnGk3.KeyPress, inm_GokeiHnninFtnGk2.KeyPress
        If e.KeyChar.ToString.Equals("-") Then
            e.Handled = True
        End If
    End Sub

    Private Sub mnu_Version_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub mnu_Suport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


    End Sub

#End Region

#Region "Label Color Change Part"

    ''' <summary>
    ''' Each input is paired with a twin control, and exactly one of each pair is visible. When the
    ''' input's back colour equals ARGB 224,224,224, the input is hidden and the twin shown;
    ''' otherwise it is the reverse. Color equality also compares the colour's name state, so only a
    ''' back colour set to those exact components through FromArgb matches, not a named colour with
    ''' the same values.
    ''' </summary>
    Private Sub setVisible()

        '[Dismissal Bug] Change Input or Readonly of item processing action when info-changed or not start
        ' 単価
        If (inm_HiyoTnk.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_HiyoTnk.Visible = False
            inm_HiyoTnk1.Visible = True
        Else
            inm_HiyoTnk.Visible = True
            inm_HiyoTnk1.Visible = False
        End If
        ' 負担限度額
        If (inm_FtnGendoGaku.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_FtnGendoGaku.Visible = False
            inm_FtnGendoGaku1.Visible = True
        Else
            inm_FtnGendoGaku.Visible = True
            inm_FtnGendoGaku1.Visible = False
        End If
        ' 提供日数
        If (inm_TeikyoDaysuu.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_TeikyoDaysuu.Visible = False
            inm_TeikyoDaysuu1.Visible = True
        Else
            inm_TeikyoDaysuu.Visible = True
            inm_TeikyoDaysuu1.Visible = False
        End If
        ' No.1 
        If (inm_Kohi1.BackColor = Color.FromArgb(224, 224, 224)) Then
            ' The twins for public-expense days 1–3 are numbered 4–6 rather than carrying a 1
            ' suffix. The grand-total columns below follow the same 1→4, 2→5, 3→6 pairing.
            inm_Kohi1.Visible = False
            inm_Kohi4.Visible = True
        Else
            inm_Kohi1.Visible = True
            inm_Kohi4.Visible = False
        End If
        ' No.2
        If (inm_Kohi2.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_Kohi2.Visible = False
            inm_Kohi5.Visible = True
        Else
            inm_Kohi2.Visible = True
            inm_Kohi5.Visible = False
        End If
        ' No.3
        If (inm_Kohi3.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_Kohi3.Visible = False
            inm_Kohi6.Visible = True
        Else
            inm_Kohi3.Visible = True
            inm_Kohi6.Visible = False
        End If

        'inm_GokeiHobetsu1,2,3
        If (inm_GokeiHobetsu1.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_GokeiHobetsu1.Visible = False
            inm_GokeiHobetsu4.Visible = True
        Else
            inm_GokeiHobetsu1.Visible = True
            inm_GokeiHobetsu4.Visible = False
        End If
        If (inm_GokeiHobetsu2.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_GokeiHobetsu2.Visible = False
            inm_GokeiHobetsu5.Visible = True
        Else
            inm_GokeiHobetsu2.Visible = True
            inm_GokeiHobetsu5.Visible = False
        End If
        If (inm_GokeiHobetsu3.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_GokeiHobetsu3.Visible = False
            inm_GokeiHobetsu6.Visible = True
        Else
            inm_GokeiHobetsu3.Visible = True
            inm_GokeiHobetsu6.Visible = False
        End If

        'inm_GokeiHnninFtnGk1,2,3
        If (inm_GokeiHnninFtnGk1.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_GokeiHnninFtnGk1.Visible = False
            inm_GokeiHnninFtnGk4.Visible = True
        Else
            inm_GokeiHnninFtnGk1.Visible = True
            inm_GokeiHnninFtnGk4.Visible = False
        End If
        If (inm_GokeiHnninFtnGk2.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_GokeiHnninFtnGk2.Visible = False
            inm_GokeiHnninFtnGk5.Visible = True
        Else
            inm_GokeiHnninFtnGk2.Visible = True
            inm_GokeiHnninFtnGk5.Visible = False
        End If
        If (inm_GokeiHnninFtnGk3.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_GokeiHnninFtnGk3.Visible = False
            inm_GokeiHnninFtnGk6.Visible = True
        Else
            inm_GokeiHnninFtnGk3.Visible = True
            inm_GokeiHnninFtnGk6.Visible = False
        End If

        ' 費用額
        If (inm_HiyoGaku.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_HiyoGaku.Visible = False
            inm_HiyoGaku1.Visible = True
        Else
            inm_HiyoGaku.Visible = True
            inm_HiyoGaku1.Visible = False
        End If
        ' 保険請求額
        If (inm_HokenSeikyuGaku.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_HokenSeikyuGaku.Visible = False
            inm_HokenSeikyuGaku1.Visible = True
        Else
            inm_HokenSeikyuGaku.Visible = True
            inm_HokenSeikyuGaku1.Visible = False
        End If
        ' 利用者負担額
        If (inm_RiyosyaFtn.BackColor = Color.FromArgb(224, 224, 224)) Then
            inm_RiyosyaFtn.Visible = False
            inm_RiyosyaFtn1.Visible = True
        Else
            inm_RiyosyaFtn.Visible = True
            inm_RiyosyaFtn1.Visible = False
        End If

        '[Dismissal Bug] Change Input or Readonly of item processing action when info-changed or not end
    End Sub

#End Region

#Region "Input Support"

    ''' <summary>
    ''' スクロールバーの表示設定
    ''' <param name="datagrid">サービス項目一覧</param> 
    ''' </summary>
    Public Sub Spr_ServiceListt_ScrollBar_Load(ByVal datagrid As DataGridView)

        'スクロール
        For Each sc As Control In datagrid.Controls


            ' Only the first vertical scroll bar found among the grid's child controls is taken;
            ' Exit For ignores any later ones.
            If TypeOf sc Is System.Windows.Forms.VScrollBar Then

                'スクロールバー更新
                spr_ServiceListVsBar = CType(sc, VScrollBar)
                ' Removing the handler before adding it means repeated calls attach it only once,
                ' so it does not run several times per change.
                RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Me.Spr_ServiceList_VsBar_VisibleChanged
                AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Me.Spr_ServiceList_VsBar_VisibleChanged
                ' Setting Visible here can raise VisibleChanged, so the handler may run at once.
                spr_ServiceListVsBar.Visible = True
                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' 縦スクロールバーのVisibleChangedイベント
    ''' <param name="sender">イベントオブジェクト</param> 
    ''' <param name="e">イベント引数</param> 
    ''' </summary>
    Private Sub Spr_ServiceList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)

        '縦スクロールバーの表示位置を移動
        RemoveHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Me.Spr_ServiceList_VsBar_VisibleChanged
        ' The handler detaches itself while it works, because Show below changes Visible and would
        ' raise this event again. Only a hidden bar is acted on; a visible one is left where it
        ' is.
        If Not spr_ServiceListVsBar.Visible Then

            ' The height taken off the client area: the bar starts at y = 1 and is shortened by 2.
            Dim i_HeaderHeight As Integer = 2

            'スクロールバー位置修正 
            spr_ServiceListVsBar.Location = New Point(spr_ServiceList.ClientRectangle.Width - spr_ServiceListVsBar.Width - 1, 1)
            ' The bar is placed at the right edge, inset by 1 pixel, and spans the client height
            ' minus 2. With a 400 × 200 client area and a 17-pixel bar, it goes to (382, 1) with a
            ' height of 198.
            spr_ServiceListVsBar.Size = New Size(spr_ServiceListVsBar.Width, spr_ServiceList.ClientRectangle.Height - i_HeaderHeight)

            spr_ServiceListVsBar.Show()

        End If
        ' Reattaching the handler last means later visibility changes are handled again.
        AddHandler spr_ServiceListVsBar.VisibleChanged, AddressOf Me.Spr_ServiceList_VsBar_VisibleChanged
    End Sub

    ''' <summary>
    ''' スクロールバーの表示設定
    ''' <param name="datagrid">サービス項目一覧</param> 
    ''' </summary>
    Public Sub Spr_TNIchiran_ScrollBar_Load(ByVal datagrid As DataGridView)

        'スクロール
        For Each sc As Control In datagrid.Controls


            ' This uses the same scheme as the service list above, applied to spr_TNIchiran with
            ' its own scroll-bar field and handler.
            If TypeOf sc Is System.Windows.Forms.VScrollBar Then

                'スクロールバー更新
                spr_TNIchiranVsBar = CType(sc, VScrollBar)
                RemoveHandler spr_TNIchiranVsBar.VisibleChanged, AddressOf Me.Spr_TNIchiran_VsBar_VisibleChanged
                AddHandler spr_TNIchiranVsBar.VisibleChanged, AddressOf Me.Spr_TNIchiran_VsBar_VisibleChanged
                spr_TNIchiranVsBar.Visible = True
                Exit For

            End If

        Next

    End Sub

    ''' <summary>
    ''' 縦スクロールバーのVisibleChangedイベント
    ''' <param name="sender">イベントオブジェクト</param> 
    ''' <param name="e">イベント引数</param> 
    ''' </summary>
    Private Sub Spr_TNIchiran_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)

        '縦スクロールバーの表示位置を移動
        RemoveHandler spr_TNIchiranVsBar.VisibleChanged, AddressOf Me.Spr_TNIchiran_VsBar_VisibleChanged
        ' This mirrors the service-list handler: the handler is detached during the move, only a
        ' hidden bar is repositioned and shown, and then the handler is reattached.
        If Not spr_TNIchiranVsBar.Visible Then

            Dim i_HeaderHeight As Integer = 2

            'スクロールバー位置修正 
            spr_TNIchiranVsBar.Location = New Point(spr_TNIchiran.ClientRectangle.Width - spr_TNIchiranVsBar.Width - 1, 1)
            spr_TNIchiranVsBar.Size = New Size(spr_TNIchiranVsBar.Width, spr_TNIchiran.ClientRectangle.Height - i_HeaderHeight)

            spr_TNIchiranVsBar.Show()

        End If
        AddHandler spr_TNIchiranVsBar.VisibleChanged, AddressOf Me.Spr_TNIchiran_VsBar_VisibleChanged
    End Sub


    Private Sub spr_TNIchiran_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_TNIchiran.CellClick
        ' RowIndex is −1 for a column-header click, where Rows(-1) would throw. So only clicks on
        ' a data row select that row's first cell.
        If e.RowIndex <> -1 Then
            spr_TNIchiran.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    Private Sub spr_ServiceList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_ServiceList.CellClick
        ' The same rule applies as for spr_TNIchiran: a click on a data row selects that row's
        ' first cell.
        If e.RowIndex <> -1 Then
            spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
        End If
    End Sub

    ''' <summary>
    ''' 一覧の行移動時、入力中の明細を↓登録と同じ項目でチェックする
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント引数（エラーの場合、行移動を取り消す）</param>
    Private Sub spr_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_ServiceList.RowValidating, spr_TNIchiran.RowValidating
        ' 入力欄が使用可能（明細の入力中）の場合のみチェックする
        If currentMode = PageMode.Reference OrElse Not inm_HiyoTnk.Enabled Then
            ' In reference mode, or when the unit price field is disabled, no detail is being
            ' entered, so the row change goes ahead unchecked.
            Exit Sub
        End If
        Try
            UIDataValidator.CheckRequire(inm_HiyoTnk) '未入力チェック
            '生保でない場合
            If Not StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                ' The limit is required only for non–life-insurance users, the same split
                ' CreateDetail uses when it applies the limit.
                UIDataValidator.CheckRequire(inm_FtnGendoGaku) '未入力チェック
            End If
            UIDataValidator.CheckRequire(inm_TeikyoDaysuu) '未入力チェック
            ' The provided-days field is passed, with the three public-expense day fields, to
            ' InvoiceDataValidator.CheckOverLimit. The required-field checks run first, so a blank
            ' field is reported before this check.
            InvoiceDataValidator.CheckOverLimit(inm_TeikyoDaysuu, inm_Kohi1, inm_Kohi2, inm_Kohi3)
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If (ex.GetControl() IsNot Nothing) Then
                ex.GetControl().Focus()
            End If
            ' Cancelling keeps the current row selected in the grid that raised the event, so the
            ' user stays on the detail being entered.
            e.Cancel = True
        End Try
    End Sub

#End Region

#Region "Help"

    ''' <summary>
    ''' マニュアルメニュー表示
    ''' </summary>
    ''' <param name="sender">イベント発生オブジェクト</param>
    ''' <param name="e">イベント引数</param>
    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem.DropDownOpening
        ' SetFormHelp.SetSubItem receives mnu_Manual each time the drop-down is about to open, so
        ' its items are set right before they are displayed.
        SetFormHelp.SetSubItem(mnu_Manual)
    End Sub


#End Region

#Region "Label Color Change Part"

    Private Sub SetLabelColor()

        ' In reference mode the label colours are left as they are.
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If

        '必須項目名色変更
        If inm_HiyoTnk.Enabled Then
            ' When the unit price field is enabled, its label is marked as required with a lime
            ' back colour and a bold font; when it is disabled, the label gets a light cyan back
            ' colour and a regular font. The days label below follows the same rule.
            lbl_HiyoTnk.BackColor = Color.Lime
            lbl_HiyoTnk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_HiyoTnk.BackColor = Color.FromArgb(192, 255, 255)
            lbl_HiyoTnk.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

        If inm_TeikyoDaysuu.Enabled Then
            lbl_TeikyoDaysuu.BackColor = Color.Lime
            lbl_TeikyoDaysuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_TeikyoDaysuu.BackColor = Color.FromArgb(192, 255, 255)
            lbl_TeikyoDaysuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

    End Sub

#End Region

End Class
End Namespace
