' Fills the form's two spreadsheets and total fields from the shared StyleInvoice data, builds a
' detail record from the entry controls, and checks running totals against the validators' maximum
' values. On load, the service list sheet is filled with the care services whose room-type code
' the user's cost limits allow. The detail sheet is then filled from the stored detail list, after
' which buttons, title and law labels are set up and the mode-specific setup runs. CreateDetail
' reads the entry controls and derives the insurance, public-expense and user amounts, and
' CheckTotal adds those amounts to the stored totals and compares each sum with its field's
' validation range. Value-changed handlers keep the per-law totals in step with the self-pay
' inputs and record those inputs in selfFtn, and key-press handlers refuse the minus sign in the
' numeric entries.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model


Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    Partial Public Class TokuteiNyusyosyaForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' The order of steps matters. The service sheet must be filled before its row count
        ''' decides the default selection and the auto-create button, and ShowList must run before
        ''' the detail sheet's row count is tested. Either caught exception type ends loading at
        ''' that point with a dialog, so later steps such as the title, the law labels and the mode
        ''' setup are not done.
        ''' </summary>
        Private Sub TokuteiNyusyosyaForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

            Try

                SetGuide()

                Dim totalInfoList As IList = StyleInvoice.GetTotalInfoList()
                ' Only the first total entry is used. Its service kind code drives the cost lookup
                ' and also the second-character test for room type "3" below.
                Dim totalInfo As TotalInfo = totalInfoList(0)
                Dim serviceCode As String = totalInfo.GetServiceKindCode()

                Dim model As ISheetDataModel = Me.spr_ServiceList_Sheet1.Models.Data
                ' The sheet is cleared first because AddNarrow grows it one row at a time starting
                ' from row 0.
                model.RowCount = 0

                Dim controller As New DataController()
                Dim list As IList = controller.GetFoodResidentCosts(totalInfo.GetServiceKindCode(), StyleInvoice.GetBasicInfo().GetServiceYmm())

                ' サービスコンボの情報作成
                Dim row As Integer = 0
                ' Each service is kept or dropped by its room-type code. row is passed by
                ' reference so AddNarrow advances it only when a row is written, which keeps the
                ' rows contiguous. A code outside "" and "1" to "4", or a code whose matching
                ' IsTarget flag is False, adds no row.
                For Each code As CareService In list
                    ' For a user flagged by IsLifeInsurance, only room types "" and "4" are
                    ' listed. The per-user cost limits are never consulted for such a user,
                    ' because Continue For skips every check below.
                    If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() Then
                        If (code.GetControlConfiguration().GetServiceRoomType().Equals("") OrElse code.GetControlConfiguration().GetServiceRoomType().Equals("4")) Then
                            AddNarrow(code, row)
                        End If
                        Continue For
                    End If

                    ' The user's cost-limit record for the service month is fetched for each item.
                    ' Each room-type branch tests a different IsTarget flag of this record.
                    Dim resiedenseCost As UserFoodResidenceCost = StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm())
                    If code.GetControlConfiguration().GetServiceRoomType().Equals("") AndAlso resiedenseCost.GetFoodLimitCost().IsTarget Then
                        AddNarrow(code, row)

                    ElseIf code.GetControlConfiguration().GetServiceRoomType().Equals("1") _
                    AndAlso resiedenseCost.GetUnitPrivateRoomLimitCost().IsTarget Then
                        AddNarrow(code, row)

                    ElseIf code.GetControlConfiguration().GetServiceRoomType().Equals("2") _
                    AndAlso resiedenseCost.GetUnitSemiprivateRoomLimitCost().IsTarget Then
                        AddNarrow(code, row)

                    ElseIf code.GetControlConfiguration().GetServiceRoomType().Equals("3") Then
                        ' Room type "3" depends on the second character of the first total's
                        ' service kind code. "1" or "4" tests the GetPrivateTokuyouLimitCost flag,
                        ' and anything else tests the GetPrivateRoukenLimitCost flag. For example,
                        ' kind code "54" yields "4" and uses the first flag. Substring(1, 1)
                        ' requires the code to be at least two characters long.
                        If serviceCode.Substring(1, 1).Equals("1") OrElse serviceCode.Substring(1, 1).Equals("4") Then
                            If resiedenseCost.GetPrivateTokuyouLimitCost().IsTarget Then
                                AddNarrow(code, row)
                            End If
                        Else
                            If resiedenseCost.GetPrivateRoukenLimitCost().IsTarget Then
                                AddNarrow(code, row)
                            End If
                        End If

                    ElseIf code.GetControlConfiguration().GetServiceRoomType().Equals("4") _
                    AndAlso resiedenseCost.GetLargeRoomLimitCost().IsTarget Then
                        AddNarrow(code, row)
                    End If
                Next

                ' 明細のデフォルト選択
                If spr_ServiceList_Sheet1.RowCount > 0 Then
                    ' Preselects the first cell only when at least one service was listed.
                    spr_ServiceList_Sheet1.AddSelection(0, 0, 1, 1)
                End If
                ' 総括情報の表示
                Call ShowList()
                'サービスコンボが0件なら自動編成スキップ
                If spr_ServiceList_Sheet1.RowCount = 0 Then
                    ' With no listed services, automatic creation has nothing to draw from, so its
                    ' button is disabled. This method does not enable it again.
                    btn_AutoCreate.Enabled = False
                End If
                ' 詳細内容一覧の表示追加
                If (Me.spr_TNIchiran_Sheet1.RowCount > 0) Then
                    ' The editing, deletion and move buttons are enabled only when stored detail
                    ' rows exist. SetTotal then shows the totals held by the stored
                    ' SpecificImprisonedPerson record.
                    spr_TNIchiran_Sheet1.AddSelection(0, 0, 1, 1)
                    btn_Kakutei.Enabled = True
                    btn_KingakuHosei.Enabled = True
                    btn_RowDelete.Enabled = True
                    btn_Up.Enabled = True
                    Dim imprisonedPerson As SpecificImprisonedPerson = StyleInvoice.GetImprisonedPerson()
                    Call SetTotal(imprisonedPerson)

                End If

                ' タイトル表示
                Dim bi As BasicInfo = StyleInvoice.GetBasicInfo()
                TitleControl1.SetProvisionMonth(bi.GetServiceYmm())
                TitleControl1.SetUserName(bi.GetName())
                TitleControl1.SetStyleName(StyleInvoice.GetIdentificationNo().GetStyleName())

                ' 「実費」の表示(②)
                Call KohiControl()

                ' 初期化
                If currentMode = PageMode.Reference Then
                    ' Reference mode takes its own setup path; every other mode goes through
                    ' SetInitControl.
                    Call SetReferenceMode()
                Else
                    Call SetInitControl()
                End If

            Catch ex As InvalidDataException
                ' An InvalidDataException carries a message code and, optionally, the control at
                ' fault, so focus moves to the field that caused the error.
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If ex.GetControl() IsNot Nothing Then ex.GetControl().Focus()

            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub


        ''' <summary>
        ''' The help page path is built by plain string concatenation, so GetHtmlDirectory must end
        ''' with a separator. Turning off RegisterAsDropTarget stops a dropped file from replacing
        ''' the guide page.
        ''' </summary>
        Private Sub SetGuide()
            Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() + "Invoice/TokuteiNyusyosya.html")
            Me.WebBrowser.RegisterAsDropTarget = False
        End Sub

        ''' <summary>
        ''' スタイルコンボの１行作成
        ''' </summary>
        ''' <param name="code">サービスコード</param>
        ''' <param name="row">格納行番号</param>
        ''' <remarks></remarks>
        Private Sub AddNarrow(ByVal code As CareService, ByRef row As Integer)

            ' Setting RowCount to row + 1 grows the sheet by one row per call. This relies on the
            ' caller clearing the sheet first and passing consecutive row values from 0.
            Dim model As ISheetDataModel = Me.spr_ServiceList_Sheet1.Models.Data
            Dim cntrl As DataController = New DataController
            ' 行数
            model.RowCount = row + 1

            ' サービスコード−サービス項目コード
            model.SetValue(row, 0, code.GetServiceKindCode() + "-" + code.GetServiceItemCode())

            ' サービス名(項目名)
            model.SetValue(row, 1, code.GetServiceName())
            ' The name spans columns 1 and 2. Column 3 holds the CareService object itself, so it
            ' can be recovered later from the selected row.
            spr_ServiceList_Sheet1.Cells(row, 1).ColumnSpan = 2

            ' tag(CareService)
            model.SetValue(row, 3, code)

            ' Advancing the by-reference counter tells the caller's loop where the next row goes.
            row = row + 1
        End Sub

        ''' <summary>
        ''' Rebuilds the detail sheet with one row per stored detail. Column 0 holds the "kind-item"
        ''' code, columns 1 to 12 hold the amounts and days, including day and amount pairs for
        ''' public-expense slots 1 to 3, and column 13 holds the detail object so later actions can
        ''' recover it.
        ''' </summary>
        Private Sub ShowList()
            Dim personDetailList As IList = StyleInvoice.GetImprisonedPersonDetailList()
            Dim model As ISheetDataModel = spr_TNIchiran_Sheet1.Models.Data
            Dim row As Integer = 0

            ' Setting the count to zero first removes the rows of any earlier fill before the
            ' sheet is sized to the new count.
            model.RowCount = 0
            model.RowCount = personDetailList.Count()

            For Each datail As SpecificImprisonedPersonDetail In personDetailList
                model.SetValue(row, 0, datail.GetServiceKindCode() + "-" + datail.GetServiceItemCode())
                model.SetValue(row, 1, datail.GetCostUnitPrice())
                model.SetValue(row, 2, datail.GetAmountLoadLimit())
                model.SetValue(row, 3, datail.GetDays())
                model.SetValue(row, 4, datail.GetAmountCost())
                model.SetValue(row, 5, datail.GetInsuranceAmountClaimed())
                model.SetValue(row, 6, datail.GetPublicExpenseDays(1))
                model.SetValue(row, 7, datail.GetPublicExpenseWeightedAmount(1))
                model.SetValue(row, 8, datail.GetPublicExpenseDays(2))
                model.SetValue(row, 9, datail.GetPublicExpenseWeightedAmount(2))
                model.SetValue(row, 10, datail.GetPublicExpenseDays(3))
                model.SetValue(row, 11, datail.GetPublicExpenseWeightedAmount(3))
                model.SetValue(row, 12, datail.GetUserWeightedAmount())
                model.SetValue(row, 13, datail)
                row = row + 1
            Next
            ' The "##0" format prints the count without group separators: 0 shows "0" and 1234
            ' shows "1234".
            Me.lbl_Number.Text = personDetailList.Count().ToString("##0") & " 件"
        End Sub

        ''' <summary>
        ''' 「実費」の表示(②)
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub KohiControl()
            ' Each of the three law slots follows the same rule. A non-empty law number is shown
            ' with the "法：" prefix in three labels. An empty one leaves those labels empty and
            ' also clears that slot's self-pay total label.
            Dim BIObj As BasicInfo = StyleInvoice.GetBasicInfo
            '保険情報のラベル表示

            If Not BIObj.GetLawNo(1).Equals("") Then
                Me.lbl_Hobetsu1.Text = "法：" & BIObj.GetLawNo(1)
                Me.lbl_GokeiHobetsu1.Text = "法：" & BIObj.GetLawNo(1)
                Me.lbl_IchiranHobetsu1.Text = "法：" & BIObj.GetLawNo(1)
            Else
                Me.lbl_Hobetsu1.Text = BIObj.GetLawNo(1)
                Me.lbl_GokeiHobetsu1.Text = BIObj.GetLawNo(1)
                Me.lbl_IchiranHobetsu1.Text = BIObj.GetLawNo(1)
                Me.lbl_GokeiHnninFtnGk1.Text = String.Empty
            End If

            If Not BIObj.GetLawNo(2).Equals("") Then
                Me.lbl_Hobetsu2.Text = "法：" & BIObj.GetLawNo(2)
                Me.lbl_GokeiHobetsu2.Text = "法：" & BIObj.GetLawNo(2)
                Me.lbl_IchiranHobetsu2.Text = "法：" & BIObj.GetLawNo(2)
            Else
                Me.lbl_Hobetsu2.Text = BIObj.GetLawNo(2)
                Me.lbl_GokeiHobetsu2.Text = BIObj.GetLawNo(2)
                Me.lbl_IchiranHobetsu2.Text = BIObj.GetLawNo(2)
                Me.lbl_GokeiHnninFtnGk2.Text = String.Empty
            End If

            If Not BIObj.GetLawNo(3).Equals("") Then
                Me.lbl_Hobetsu3.Text = "法：" & BIObj.GetLawNo(3)
                Me.lbl_GokeiHobetsu3.Text = "法：" & BIObj.GetLawNo(3)
                Me.lbl_IchiranHobetsu3.Text = "法：" & BIObj.GetLawNo(3)
            Else
                Me.lbl_Hobetsu3.Text = BIObj.GetLawNo(3)
                Me.lbl_GokeiHobetsu3.Text = BIObj.GetLawNo(3)
                Me.lbl_IchiranHobetsu3.Text = BIObj.GetLawNo(3)
                Me.lbl_GokeiHnninFtnGk3.Text = String.Empty
            End If
        End Sub

        ''' <summary>
        ''' 入所者別請求明細情報の作成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CreateDetail() As SpecificImprisonedPersonDetail

            Try
                ' The code label is read as "KK-IIII": characters 0–1 become the kind code and 3–6
                ' the item code, matching the text AddNarrow writes. A shorter label makes
                ' Substring throw an exception that is not caught here. An empty limit field
                ' stores Nothing as the limit.
                Dim detail As New SpecificImprisonedPersonDetail()

                ' 行番号
                detail.SetRecordSeqNo(Me.seqNo)

                ' サービスコード
                detail.SetServiceKindCode(Me.lbl_ServiceCodeItem.Text.Substring(0, 2))

                ' サービス項目コード
                detail.SetServiceItemCode(Me.lbl_ServiceCodeItem.Text.Substring(3, 4))

                ' 単価
                detail.SetCostUnitPrice(Me.inm_HiyoTnk.Value())

                ' 上限額
                detail.SetAmountLoadLimit(IIf(Me.inm_FtnGendoGaku.Text = "", Nothing, Me.inm_FtnGendoGaku.Value))

                ' 提供日数
                detail.SetDays(Me.inm_TeikyoDaysuu.Value)

                '生保以外なら
                '対象金額
                If Not StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then

                    '保険請求額
                    If detail.GetCostUnitPrice() < detail.GetAmountLoadLimit() Then
                        ' This branch runs only for users not flagged by IsLifeInsurance. The
                        ' insurance amount is the part of the unit price above the limit, times
                        ' the days, or 0 when the price is below the limit. Example: price 1,500,
                        ' limit 1,000 and 10 days give (1500 − 1000) × 10 = 5,000, while price 800
                        ' with limit 1,000 gives 0.
                        detail.SetInsuranceAmountClaimed(0)
                    Else
                        detail.SetInsuranceAmountClaimed((detail.GetCostUnitPrice() - detail.GetAmountLoadLimit()) * detail.GetDays())
                    End If

                End If

                ' 費用額
                detail.SetAmountCost(IIf(Me.inm_HiyoGaku.Text = "", Nothing, Me.inm_HiyoGaku.Value))
                ' The stored cost amount is unit price times days; for example, 1,500 × 10 gives
                ' 15,000.
                Dim kingaku As Integer = detail.GetCostUnitPrice * detail.GetDays()
                ' 費用額
                detail.SetAmountCost(kingaku)

                If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                    ' For life-insurance users, each public-expense amount is the unit price times
                    ' that slot's days, with no limit cap. For example, price 1,500 and 4 days in
                    ' slot 1 give 6,000.
                    detail.SetPublicExpenseDays(CInt(Me.inm_Kohi1.Value), 1)
                    detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(1), 1)
                    detail.SetPublicExpenseDays(CInt(Me.inm_Kohi2.Value), 2)
                    detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(2), 2)
                    detail.SetPublicExpenseDays(CInt(Me.inm_Kohi3.Value), 3)
                    detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(3), 3)
                Else

                    ' 公費負担日数
                    detail.SetPublicExpenseDays(CInt(Me.inm_Kohi1.Value), 1)
                    detail.SetPublicExpenseDays(CInt(Me.inm_Kohi2.Value), 2)
                    detail.SetPublicExpenseDays(CInt(Me.inm_Kohi3.Value), 3)

                    ' Otherwise, the daily public-expense rate is the smaller of price and limit:
                    ' the price when it is below the limit, and the limit when the price reaches
                    ' it. Example: price 1,500, limit 1,000 and 3 days in slot 2 give 1,000 × 3 =
                    ' 3,000.
                    If detail.GetCostUnitPrice() < detail.GetAmountLoadLimit() Then
                        ' 公費負担金額
                        detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(1), 1)
                        detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(2), 2)
                        detail.SetPublicExpenseWeightedAmount(detail.GetCostUnitPrice() * detail.GetPublicExpenseDays(3), 3)
                    Else
                        ' 公費負担金額
                        detail.SetPublicExpenseWeightedAmount(detail.GetAmountLoadLimit() * detail.GetPublicExpenseDays(1), 1)
                        detail.SetPublicExpenseWeightedAmount(detail.GetAmountLoadLimit() * detail.GetPublicExpenseDays(2), 2)
                        detail.SetPublicExpenseWeightedAmount(detail.GetAmountLoadLimit() * detail.GetPublicExpenseDays(3), 3)
                    End If
                End If

                ' 利用者負担額
                detail.SetUserWeightedAmount(Me.inm_RiyosyaFtn.Value)
                ' The stored user amount is whatever remains after the insurance amount and all
                ' three public-expense amounts. For example, cost 15,000 minus 5,000 insurance
                ' minus 3,000 public expense leaves 7,000.
                detail.SetUserWeightedAmount(detail.GetAmountCost - (detail.GetInsuranceAmountClaimed + _
                                                                     detail.GetPublicExpenseWeightedAmount(1) + _
                                                                     detail.GetPublicExpenseWeightedAmount(2) + _
                                                                     detail.GetPublicExpenseWeightedAmount(3)))

                Dim Cntrl As New DataController()
                ' Attaches the CareService that matches the code pair and the service month, so
                ' the detail carries its master record.
                detail.SetCareService(Cntrl.GetCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, StyleInvoice.GetServiceYmm()))

                Return detail

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If ex.GetControl() IsNot Nothing Then ex.GetControl().Focus()

            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

            ' This line is reached only after a caught exception, so callers must handle a Nothing
            ' result.
            Return Nothing
        End Function

        ''' <summary>
        ''' 入所者別請求明細情報の積算確認(金額オーバー)
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CheckTotal(ByVal detail As SpecificImprisonedPersonDetail)

            '一覧に存在しない場合は処理を行わない
            Dim imprisonedPerson As SpecificImprisonedPerson = StyleInvoice.GetImprisonedPerson()
            ' Returns at once when no summary record exists, because there is no stored total to
            ' exceed.
            If imprisonedPerson Is Nothing Then
                Exit Sub
            End If


            Try
                ' Each check adds the new detail's amount to the matching stored total and
                ' compares the sum with MaxValue of the first validation range on the matching
                ' total control. The first limit exceeded throws code "N087", with that field's
                ' label text as its argument.
                Dim argList(0) As String


                Dim range As GrapeCity.Win.Editors.GcNumberValidator.InvalidRange = GcNumberValidator1.GetValidateItems(Me.inm_HiyoGaku)(0)
                If imprisonedPerson.GetCostAmountTotal() + detail.GetAmountCost() > range.MaxValue Then
                    argList(0) = lbl_HiyoGaku.Text
                    Throw New InvalidDataException("N087", argList)
                End If

                range = GcNumberValidator1.GetValidateItems(Me.inm_HokenSeikyuGaku)(0)
                If imprisonedPerson.GetInsuranceAmountClaimedTotal() + detail.GetInsuranceAmountClaimed() > range.MaxValue Then
                    argList(0) = lbl_HokenSeikyu.Text
                    Throw New InvalidDataException("N087", argList)
                End If

                range = GcNumberValidator1.GetValidateItems(Me.inm_GokeiHobetsu1)(0)
                If imprisonedPerson.GetPublicExpenseAmountClaimed(1) + detail.GetPublicExpenseWeightedAmount(1) > range.MaxValue Then
                    argList(0) = lbl_GokeiHobetsu1.Text
                    Throw New InvalidDataException("N087", argList)
                End If

                range = GcNumberValidator1.GetValidateItems(Me.inm_GokeiHobetsu2)(0)
                If imprisonedPerson.GetPublicExpenseAmountClaimed(2) + detail.GetPublicExpenseWeightedAmount(2) > range.MaxValue Then
                    argList(0) = lbl_GokeiHobetsu2.Text
                    Throw New InvalidDataException("N087", argList)
                End If

                range = GcNumberValidator1.GetValidateItems(Me.inm_GokeiHobetsu3)(0)
                If imprisonedPerson.GetPublicExpenseAmountClaimed(3) + detail.GetPublicExpenseWeightedAmount(3) > range.MaxValue Then
                    argList(0) = lbl_GokeiHobetsu3.Text
                    Throw New InvalidDataException("N087", argList)
                End If

                range = GcNumberValidator1.GetValidateItems(Me.inm_RiyosyaFtn)(0)
                If imprisonedPerson.GetUserWeightedAmountTotal() + detail.GetUserWeightedAmount() > range.MaxValue Then
                    argList(0) = lbl_RiyosyaFtn.Text
                    Throw New InvalidDataException("N087", argList)
                End If

            Catch ex As InvalidDataException
                ' Rethrowing passes the over-limit error up to the caller, which has to report it;
                ' only BusinessException is shown here.
                Throw ex
            Catch ex As BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub

        ''' <summary>
        ''' Each per-law total is the stored public-expense load total for that slot minus the given
        ''' amount. For example, 20,000 minus 4,000 shows 16,000.
        ''' </summary>
        Private Sub selfFtnTotal1(ByVal value As Long)
            Me.inm_GokeiHobetsu1.Value = StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(1) - value
        End Sub

        Private Sub selfFtnTotal2(ByVal value As Long)
            Me.inm_GokeiHobetsu2.Value = StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(2) - value
        End Sub

        Private Sub selfFtnTotal3(ByVal value As Long)
            Me.inm_GokeiHobetsu3.Value = StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(3) - value
        End Sub

        ''' <summary>
        ''' This applies the same subtraction, driven by the self-pay input. An empty input counts
        ''' as 0 through GetValueOrDefault, and the value is also stored in selfFtn slot 0; the
        ''' other two handlers use slots 1 and 2.
        ''' </summary>
        Private Sub inm_GokeiHnninFtnGk1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_GokeiHnninFtnGk1.ValueChanged
            Me.inm_GokeiHobetsu1.Value = StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(1) - inm_GokeiHnninFtnGk1.Value.GetValueOrDefault()
            selfFtn(0) = inm_GokeiHnninFtnGk1.Value.GetValueOrDefault()
        End Sub

        Private Sub inm_GokeiHnninFtnGk2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_GokeiHnninFtnGk2.ValueChanged
            Me.inm_GokeiHobetsu2.Value = StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(2) - inm_GokeiHnninFtnGk2.Value.GetValueOrDefault()
            selfFtn(1) = inm_GokeiHnninFtnGk2.Value.GetValueOrDefault()
        End Sub

        Private Sub inm_GokeiHnninFtnGk3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_GokeiHnninFtnGk3.ValueChanged
            Me.inm_GokeiHobetsu3.Value = StyleInvoice.GetImprisonedPerson.GetPublicExpenseLoadAmountTotal(3) - inm_GokeiHnninFtnGk3.Value.GetValueOrDefault()
            selfFtn(2) = inm_GokeiHnninFtnGk3.Value.GetValueOrDefault()
        End Sub

        ''' <summary>
        ''' Marking the minus key as handled keeps it from reaching the control, so a negative sign
        ''' cannot be typed into the unit price.
        ''' </summary>
        Private Sub inm_HiyoTnk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HiyoTnk.KeyPress
            Dim key As String = e.KeyChar.ToString()
            '「-押されちゃ駄目」 2009/06/04
            If (key.Equals("-")) Then
                e.Handled = True
            End If
        End Sub

        Private Sub inm_FtnGendoGaku_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_FtnGendoGaku.KeyPress
            Dim key As String = e.KeyChar.ToString()
            '「-押されちゃ駄目」 2009/06/04
            If (key.Equals("-")) Then
                e.Handled = True
            End If
        End Sub

        Private Sub inm_TeikyoDaysuu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TeikyoDaysuu.KeyPress
            Dim key As String = e.KeyChar.ToString()
            '「-押されちゃ駄目」 2009/06/04
            If (key.Equals("-")) Then
                e.Handled = True
            End If
        End Sub

        ''' <summary>
        ''' One handler applies the same minus-key rule to all three public-expense day inputs.
        ''' </summary>
        Private Sub inm_Kohi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Kohi1.KeyPress, inm_Kohi2.KeyPress, inm_Kohi3.KeyPress

            Dim key As String = e.KeyChar.ToString()
            '「-押されちゃ駄目」 2009/06/04
            If (key.Equals("-")) Then
                e.Handled = True
            End If

        End Sub

        ''' <summary>
        ''' One handler applies the same minus-key rule to all three self-pay total inputs.
        ''' </summary>
        Private Sub inm_GokeiHonninFtnGk_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_GokeiHnninFtnGk1.KeyPress, inm_GokeiHnninFtnGk2.KeyPress, inm_GokeiHnninFtnGk3.KeyPress
            Dim key As String = e.KeyChar.ToString()
            '「-押されちゃ駄目」 2009/06/05
            If (key.Equals("-")) Then
                e.Handled = True
            End If

        End Sub

        ''' <summary>
        ''' パンくずリスト左TAB表示
        ''' </summary>
        ''' <param name="tabIndex"></param>
        ''' <remarks></remarks>
        Private Sub tab_LeftSelected(ByVal tabIndex As Integer)
            ' Switches the tab control to the given index, which must lie within the tab count.
            tab_List.SelectedIndex = tabIndex
        End Sub


    End Class
End Namespace
