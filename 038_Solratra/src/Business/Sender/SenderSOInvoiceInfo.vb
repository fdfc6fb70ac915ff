' Builds the aggregated send data for one claim month from the basic invoice records of that
' month. Each constructor fetches every basic record for the claim year, turns each style 28 or
' style 27 record into a style object through its factory, and files it under a composite key in
' the inherited style lists. It then feeds the record's totals into two places: the per-row
' invoiceInfoList, keyed by insurance or public-expense side, law number and division, and the
' single soIAndI73Info summary. It also appends the record's CSV lines. The private helpers have
' no state of their own; they only accumulate into these inherited collections, so all work is
' finished once a constructor returns.
Imports Business.Benefit.TO
Imports Business.Invoice.TO
Imports Business.Sender.TO
Imports Business.Benefit
Imports Business.Invoice

Namespace Business.Sender
    ''' <summary>
    ''' 送付情報   AL用 照会表
    ''' </summary>
    Public Class SenderSOInvoiceInfo
        Inherits AbstractSenderInvoiceInfo
        ''' <summary>
        ''' 送付情報(SOインスタンス実行の場合)
        ''' </summary>
        ''' <param name="claimYear">請求年月(BasicInfoで使うため）</param>
        ''' <remarks>請求年月で照会表の情報を取得する</remarks>
        Public Sub New(claimYear As ClaimYear, Optional printFlag As Boolean = False)
            MyBase.New()
            Me.claimYear = claimYear
            ' Every basic record for the claim year is returned here; the style checks inside the
            ' loop decide which records are used.
            Dim invoiceInfoList As IList = ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear)

            Dim tempOne As Integer = Me.invoiceStyleList.Count

            For Each i As Business.Invoice.TO.BasicInfo In invoiceInfoList
                ' Only styles 28 and 27 are handled; a record of any other style adds no key, no
                ' totals and no CSV lines.
                If i.GetStyleNo() = "28" Then
                    Dim NyuInBenefit As IStyleInvoiceSevenSO = Nothing
                    Dim invoiceSevenSoResult As InvoiceSevenSOResult = New InvoiceSevenSOResult
                    invoiceSevenSoResult.SetServiceMonth(i.GetServiceYmm())
                    invoiceSevenSoResult.SetStyleNo(i.GetStyleNo())
                    invoiceSevenSoResult.SetInvoiceYmmSeqNo(i.GetInvoiceYmmSeqNo())
                    ' The caller's printFlag is passed through to the factory, and it defaults to
                    ' False when omitted.
                    NyuInBenefit = StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO(invoiceSevenSoResult, i.GetUser(), printFlag)
                    Dim invoiceSevenKey As New System.Text.StringBuilder
                    invoiceSevenKey.Append(i.GetServiceYmm())
                    invoiceSevenKey.Append(i.GetStyleNo())
                    invoiceSevenKey.Append(i.GetInsuredNo())
                    invoiceSevenKey.Append(i.GetInsuranceNo())
                    ' The key is service month, style, insured number, insurance number and the
                    ' sequence number zero-padded to ten digits, so sequence 42 becomes
                    ' "0000000042".
                    invoiceSevenKey.Append(i.GetInvoiceYmmSeqNo().ToString("0000000000"))
                    Me.invoiceSevenStyleList.Add(invoiceSevenKey.ToString, NyuInBenefit)
                    ' Style 28 records feed the SO-specific helpers, which add only main-reward
                    ' amounts to the summary, unlike the style 27 path.
                    Me.SetInvoiceStyleThreeToInvoiceInfoListInfo(NyuInBenefit)
                    Me.SetInvoiceStyleToSOInfo(NyuInBenefit)
                    ' CSV lines from both styles go into one shared list in the order the records
                    ' are visited.
                    For Each strData As String In NyuInBenefit.GetCSVData()
                        Me.invoiceAndInvoiceSevenCSVList.Add(strData)
                    Next
                ElseIf i.GetStyleNo() = "27" Then
                    Dim invoice As IStyleInvoice = Nothing
                    Dim creationInfo As New CreationInfo
                    creationInfo.SetServiceYmd(i.GetServiceYmm)
                    creationInfo.SetStyleNo(i.GetStyleNo)
                    creationInfo.SetClaimYmmSeqNo(i.GetInvoiceYmmSeqNo)
                    invoice = StyleInvoiceFactory.GetBasicInfoInvoice(creationInfo, i.GetUser())
                    Dim invoiceKey As New System.Text.StringBuilder
                    invoiceKey.Append(i.GetServiceYmm())
                    invoiceKey.Append(i.GetStyleNo())
                    invoiceKey.Append(i.GetInsuredNo())
                    invoiceKey.Append(i.GetInsuranceNo())
                    invoiceKey.Append(i.GetInvoiceYmmSeqNo().ToString("0000000000"))
                    Me.invoiceStyleList.Add(invoiceKey.ToString, invoice)
                    ' Style 27 records add to the insurer row and to each public-expense row, then
                    ' to the summary with all three amount groups.
                    Me.SetInvoiceStyleToInvoiceInfoListInfo(invoice)
                    Me.SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(invoice)
                    For Each strData As String In invoice.GetCSVData()
                        Me.invoiceAndInvoiceSevenCSVList.Add(strData)
                    Next
                End If
            Next
            ' Both list counts are added once, after the loop, so with 3 style 27 entries and 2
            ' style 28 entries the summary count grows by 3 and then by 2, or 5 in total.
            Me.soIAndI73Info.AddCount(Me.invoiceStyleList.Count)
            Me.soIAndI73Info.AddCount(Me.invoiceSevenStyleList.Count)
        End Sub

        ''' <summary>
        ''' 送付情報(AL、DLインスタンス実行の場合)
        ''' </summary>
        ''' <param name="claimYear">請求年月(BasicInfoで使うため）</param>
        ''' <param name="styleNo">様式(BasicInfoで使うため）</param>
        ''' <remarks>請求年月、及び様式で照会表の情報を取得する</remarks>
        Public Sub New(claimYear As ClaimYear, styleNo As String)
            MyBase.New()
            Me.claimYear = claimYear
            Dim invoiceInfoList As IList = ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear)

            Dim tempOne As Integer = Me.invoiceStyleList.Count

            For Each i As Business.Invoice.TO.BasicInfo In invoiceInfoList
                ' styleNo selects the blocks to run: "28" runs the first, "27" runs the second,
                ' and "allStyle" runs both; any other value matches neither, so no record is
                ' processed.
                If styleNo = "28" OrElse styleNo = "allStyle" Then
                    If i.GetStyleNo() = "28" Then
                        Dim NyuInBenefit As IStyleInvoiceSevenSO = Nothing
                        Dim invoiceSevenSoResult As InvoiceSevenSOResult = New InvoiceSevenSOResult
                        invoiceSevenSoResult.SetServiceMonth(i.GetServiceYmm())
                        invoiceSevenSoResult.SetStyleNo(i.GetStyleNo())
                        invoiceSevenSoResult.SetInvoiceYmmSeqNo(i.GetInvoiceYmmSeqNo())
                        'PDF画面及び印刷様式画像作成では、印刷日付をパラメーターにしているため、
                        '画面イベント外でStyleInvoiceFactoryを実行する場合、必ず「既存のインスタンスをもとに生成」を実行すること。
                        NyuInBenefit = StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO(invoiceSevenSoResult, i.GetUser(), True)
                        Dim invoiceSevenKey As New System.Text.StringBuilder
                        invoiceSevenKey.Append(i.GetServiceYmm())
                        invoiceSevenKey.Append(i.GetStyleNo())
                        invoiceSevenKey.Append(i.GetInsuredNo())
                        invoiceSevenKey.Append(i.GetInsuranceNo())
                        invoiceSevenKey.Append(i.GetInvoiceYmmSeqNo().ToString("0000000000"))
                        Me.invoiceSevenStyleList.Add(invoiceSevenKey.ToString, NyuInBenefit)
                        Me.SetInvoiceStyleThreeToInvoiceInfoListInfo(NyuInBenefit)
                        Me.SetInvoiceStyleToSOInfo(NyuInBenefit)
                        For Each strData As String In NyuInBenefit.GetCSVData()
                            Me.invoiceAndInvoiceSevenCSVList.Add(strData)
                        Next
                    End If
                End If
                ' This check is separate from the one above, so under "allStyle" each record is
                ' tested against both styles, and its own style number picks the one block that
                ' runs.
                If styleNo = "27" OrElse styleNo = "allStyle" Then
                    If i.GetStyleNo() = "27" Then
                        Dim invoice As IStyleInvoice = Nothing
                        Dim creationInfo As New CreationInfo
                        creationInfo.SetServiceYmd(i.GetServiceYmm)
                        creationInfo.SetStyleNo(i.GetStyleNo)
                        creationInfo.SetClaimYmmSeqNo(i.GetInvoiceYmmSeqNo)
                        invoice = StyleInvoiceFactory.GetBasicInfoInvoice(creationInfo, i.GetUser())
                        Dim invoiceKey As New System.Text.StringBuilder
                        invoiceKey.Append(i.GetServiceYmm())
                        invoiceKey.Append(i.GetStyleNo())
                        invoiceKey.Append(i.GetInsuredNo())
                        invoiceKey.Append(i.GetInsuranceNo())
                        invoiceKey.Append(i.GetInvoiceYmmSeqNo().ToString("0000000000"))
                        Me.invoiceStyleList.Add(invoiceKey.ToString, invoice)
                        Me.SetInvoiceStyleToInvoiceInfoListInfo(invoice)
                        Me.SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(invoice)
                        For Each strData As String In invoice.GetCSVData()
                            Me.invoiceAndInvoiceSevenCSVList.Add(strData)
                        Next
                    End If
                End If

            Next
            ' As in the first constructor, the summary count grows by the number of entries in
            ' both keyed lists.
            Me.soIAndI73Info.AddCount(Me.invoiceStyleList.Count)
            Me.soIAndI73Info.AddCount(Me.invoiceSevenStyleList.Count)
        End Sub

        ''' <summary>
        ''' 請求情報を設定する
        ''' </summary>
        ''' <param name="style">請求情報(施術料を含む)</param>
        Private Sub SetInvoiceStyleToInvoiceInfoListInfo(ByVal style As IStyleInvoice)
            '保険請求(保険者)(時間外等、往療料を含む)
            If Not style.GetBasicInfo().GetUser().IsLifeInsurance() Then
                '国保、全管、日雇に対して処理
                Me.SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(style)
                '国保、全管、日雇では、ダミーを作らない仕様になる。
            End If
            '公費請求公費(時間外等、往療料を含む)
            For i As Short = 1 To 3
                ' All three public-expense slots are visited; the callee skips any slot that has
                ' no public expense.
                SetInvoiceToPublicExpenseClaimAccordingNo(style, i)
            Next
        End Sub

        ''' <summary>
        ''' 保険請求(保険者)用の請求情報を設定する
        ''' </summary>
        ''' <param name="style">請求情報(施術料を含む)</param>
        Private Sub SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(ByVal style As IStyleInvoice)
            ' The key evaluates to "1005": 1 for the insurer side, law "00", and 5. So every
            ' non-life-insurance style 27 record accumulates into a single row.
            Dim key As String = 1 & "00" & 5
            Dim invoiceInfo As InvoiceInfo = Nothing
            ' An existing row is taken out, updated, and put back under the same key; a new row is
            ' set up only on the first record for that key.
            If Me.invoiceInfoList.Contains(key) Then
                invoiceInfo = CType(Me.invoiceInfoList.Item(key), InvoiceInfo)
                Me.invoiceInfoList.Remove(key)
            Else '保険請求保険者を初めて処理する場合
                invoiceInfo = New InvoiceInfo
                invoiceInfo.SetInsurancePublicExpense(INVOICE_INFO_INSURANCE_CLAIM_INSURANCE_PUBLIC_EXPENSE_INSURANCE)
                invoiceInfo.SetLawNo("00")
                invoiceInfo.SetInvoiceInfo(INVOICE_INFO_INVOICE_STYLE_BENEFIT)
            End If
            Dim totalCollection As TotalCollection = style.GetTotalCollection()
            ' 費用額の合計を加算する(件数は後の処理で一旦のみ設定するため)
            invoiceInfo.AddServiceCostCount(1)
            ' The unit total, cost total, insurance claim, and weighted user amount are added as
            ' reported by the record's total collection.
            invoiceInfo.AddServiceCostAmount(totalCollection.GetUnitNumberTotal())
            invoiceInfo.AddServiceCostCostTotal(totalCollection.GetCostAmountTotal())
            invoiceInfo.AddServiceCostInsuranceAmountClaimed(totalCollection.GetAmountClaimed())
            ' The three public-expense claim amounts are summed into the one public-expense field
            ' of the insurer row.
            For i As Short = 1 To 3
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(totalCollection.GetPublicExpenseAmountClaimed(i))
            Next
            invoiceInfo.AddServiceCostUserWeightedAmount(totalCollection.GetUserWeightedAmountTotal())
            ' Adding back under the same key keeps exactly one row per key holding the running
            ' totals.
            Me.invoiceInfoList.Add(key, invoiceInfo)
        End Sub

        ''' <summary>
        ''' Adds a style 28 record's totals to the shared summary. Only the main-reward insurance
        ''' amount and the three public-expense amounts are added.
        ''' </summary>
        Private Sub SetInvoiceStyleToSOInfo(ByVal style As IStyleInvoiceSevenSO)
            Dim totalCollection As TotalCollection = style.GetTotalCollection()

            '請求・請求７を除き更新履歴を考慮した場合
            'SeikyuInBenefitとScoverInBenefitは同じ情報を持っているため、
            'Oneinfoをただ一個生成している
            '請求、請求７は共通で、財務省のコードは７１１３のため、請求のコードは７１１３を使う
            soIAndI73Info.SetStyleNo(style.GetBasicInfo.GetStyleNo())
            ' It is only called for style 28 records, so this check always passes here and the
            ' identification code is set to "7113".
            If style.GetBasicInfo.GetStyleNo() = "27" OrElse style.GetBasicInfo.GetStyleNo() = "28" Then
                soIAndI73Info.SetIdentificationNo("7113")
            End If

            soIAndI73Info.AddMainRewardInsuranceAmountClaimed(totalCollection.GetAmountClaimed())

            For i As Short = 1 To 3
                ' Each of the three public-expense slots is added separately, even when its amount
                ' is zero.
                soIAndI73Info.AddMainRewardPublicExpenseAmountClaimed(totalCollection.GetPublicExpenseAmountClaimed(i))
            Next
        End Sub

        ''' <summary>
        ''' 請求情報を設定する
        ''' </summary>
        ''' <param name="style">請求情報(施術料を含む)</param>
        Private Sub SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(ByVal style As IStyleInvoice)
            ' Adds a style 27 record's totals to the same summary used by the style 28 path.
            Dim totalCollection As TotalCollection = style.GetTotalCollection()

            '請求・請求７を除き更新履歴を考慮した場合
            'SeikyuInBenefitとScoverInBenefitは同じ情報を持っているため、
            'Oneinfoをただ一個生成している
            '請求、請求７は共通で、財務省のコードは７１１３のため、請求のコードは７１１３を使う
            soIAndI73Info.SetStyleNo(style.GetBasicInfo.GetStyleNo())
            If style.GetBasicInfo.GetStyleNo() = "27" OrElse style.GetBasicInfo.GetStyleNo() = "28" Then
                soIAndI73Info.SetIdentificationNo("7113")
            End If

            soIAndI73Info.AddMainRewardInsuranceAmountClaimed(totalCollection.GetAmountClaimed())
            ' Besides the main reward, this path also adds the specific imprisoned person and
            ' trading volume insurance amounts.
            soIAndI73Info.AddSpecificImprisonedPersonInsuranceAmountClaimed(totalCollection.GetImprisonedPersonAmountClaimed())
            soIAndI73Info.AddTradingVolumeInsuranceAmountClaimed(totalCollection.GetTradingVolumeAmountClaimed())


            ' Within each slot the main, specific imprisoned person, and trading volume
            ' public-expense amounts are added together, so three slots make nine additions.
            For i As Short = 1 To 3
                soIAndI73Info.AddMainRewardPublicExpenseAmountClaimed(totalCollection.GetPublicExpenseAmountClaimed(i))

                soIAndI73Info.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(totalCollection.GetImprisonedPublicExpensePersonAmountClaimed(i))

                soIAndI73Info.AddTradingVolumePublicExpenseAmountClaimed(totalCollection.GetTradingVolumePublicExpenseAmountClaimed(i))

            Next
        End Sub

        ''' <summary>
        ''' 請求情報を設定する
        ''' </summary>
        ''' <param name="style">請求情報(施術料を含む)</param>
        Private Sub SetInvoiceStyleThreeToInvoiceInfoListInfo(ByVal style As IStyleInvoiceSevenSO)
            ' Adds a style 28 record to a row chosen by whether its user is life insurance:
            ' non-life records go to the insurer side, and life-insurance records go to the
            ' public-expense side.
            Dim basicInfo As Business.Invoice.TO.BasicInfo = style.GetBasicInfo()
            Dim totalCollection As TotalCollection = style.GetTotalCollection()
            Dim insurer As Integer = 0
            If Not basicInfo.GetUser.IsLifeInsurance() Then
                insurer = 1 'INVOICE_INFO_INSURANCE_CLAIM_INSURANCE_PUBLIC_EXPENSE_INSURANCE= 1
            Else
                insurer = 2 'INVOICE_INFO_INSURANCE_CLAIM_INSURANCE_PUBLIC_EXPENSE_PUBLICEXPENSE = 2
            End If
            ' The key is "1006" for non-life and "2006" for life insurance, with a fixed "00" in
            ' the middle even for the life-insurance row, whose law number is set to "12" below.
            Dim key As String = insurer & "00" & 6

            Dim invoiceInfo As InvoiceInfo = Nothing
            ' The same remove, update, and re-add pattern keeps one accumulating row per key.
            If Me.invoiceInfoList.Contains(key) Then
                invoiceInfo = CType(Me.invoiceInfoList.Item(key), InvoiceInfo)
                Me.invoiceInfoList.Remove(key)
            Else '保険請求保険者を初めて処理する場合
                invoiceInfo = New InvoiceInfo
                If Not basicInfo.GetUser.IsLifeInsurance() Then
                    invoiceInfo.SetInsurancePublicExpense(INVOICE_INFO_INSURANCE_CLAIM_INSURANCE_PUBLIC_EXPENSE_INSURANCE)
                    invoiceInfo.SetLawNo("00")
                Else
                    invoiceInfo.SetInsurancePublicExpense(INVOICE_INFO_INSURANCE_CLAIM_INSURANCE_PUBLIC_EXPENSE_PUBLICEXPENSE)
                    invoiceInfo.SetLawNo("12")
                End If
                ' New style 28 rows are marked with the SO benefit division, whatever the side.
                invoiceInfo.SetInvoiceInfo(INVOICE_INFO_INVOICE_STYLE_SO_BENEFIT)
            End If
            ' 費用額の合計を加算する(件数は後の処理で一旦のみ設定するため)
            invoiceInfo.AddServiceCostCount(1)
            ' The unit total is added on both sides, and the cost total is added further down.
            invoiceInfo.AddServiceCostAmount(totalCollection.GetUnitNumberTotal())
            If Not basicInfo.GetUser.IsLifeInsurance() Then
                For i As Short = 1 To 3
                    invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(totalCollection.GetPublicExpenseAmountClaimed(i))
                Next
                invoiceInfo.AddServiceCostInsuranceAmountClaimed(totalCollection.GetAmountClaimed())
                ' The cost total is the insurance claim plus all three public-expense claims; for
                ' example 1000 + 200 + 0 + 50 gives 1250. The weighted user amount is added as 0.
                invoiceInfo.AddServiceCostCostTotal(totalCollection.GetAmountClaimed() + totalCollection.GetPublicExpenseAmountClaimed(1) + totalCollection.GetPublicExpenseAmountClaimed(2) + totalCollection.GetPublicExpenseAmountClaimed(3))
                invoiceInfo.AddServiceCostUserWeightedAmount(0)
            Else
                ' On the life-insurance side the cost total uses the same sum. The insurance claim
                ' is recorded as 0, and the three public-expense amounts are added in a single
                ' call.
                invoiceInfo.AddServiceCostCostTotal(totalCollection.GetAmountClaimed() + totalCollection.GetPublicExpenseAmountClaimed(1) + totalCollection.GetPublicExpenseAmountClaimed(2) + totalCollection.GetPublicExpenseAmountClaimed(3))
                invoiceInfo.AddServiceCostInsuranceAmountClaimed(0)
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(totalCollection.GetPublicExpenseAmountClaimed(1) + totalCollection.GetPublicExpenseAmountClaimed(2) + totalCollection.GetPublicExpenseAmountClaimed(3))
                invoiceInfo.AddServiceCostUserWeightedAmount(0)
            End If
            Me.invoiceInfoList.Add(key, invoiceInfo)
        End Sub

        ''' <summary> 
        ''' 公費請求用の請求情報を設定する
        ''' </summary>
        ''' <param name="style">請求情報(施術料を含む)</param>
        ''' <param name="publicExpenseNo">公費Ｎｏ</param>
        Private Sub SetInvoiceToPublicExpenseClaimAccordingNo(ByVal style As IStyleInvoice, ByVal publicExpenseNo As Short)
            ' Adds a style 27 record to the public-expense row for one slot (1 to 3), keyed by
            ' that slot's law number and division.
            Dim basicInfo As Business.Invoice.TO.BasicInfo = style.GetBasicInfo()
            ' A slot with no public expense is skipped, so a record touches zero to three of these
            ' rows.
            If Not basicInfo.GetBasicPublicExpense(publicExpenseNo) Is Nothing Then '公費No≠0の場合に処理する
                Dim invoiceInfoDivision As InvoiceInfo.InvoiceInfoDivision
                '公費法別番号(12)の場合は調査票区分(5)，その他の場合は(99)
                If basicInfo.GetBasicPublicExpense(publicExpenseNo).GetLawNo().Equals("12") Then
                    invoiceInfoDivision = INVOICE_INFO_INVOICE_STYLE_BENEFIT
                Else
                    invoiceInfoDivision = INVOICE_INFO_INVOICE_STYLE_OTHER
                End If
                ' The key is "2", then the slot's law number, then the division as an integer.
                ' Records with the same law number and division share one row, even when they come
                ' from different slots.
                Dim key As String = 2 & basicInfo.GetLawNo(publicExpenseNo) & CInt(invoiceInfoDivision)
                Dim invoiceInfo As InvoiceInfo = Nothing
                If Me.invoiceInfoList.Contains(key) Then
                    invoiceInfo = CType(Me.invoiceInfoList.Item(key), InvoiceInfo)
                    Me.invoiceInfoList.Remove(key)
                Else '公費請求法別を初めて処理する場合
                    invoiceInfo = New InvoiceInfo
                    invoiceInfo.SetInsurancePublicExpense(INVOICE_INFO_INSURANCE_CLAIM_INSURANCE_PUBLIC_EXPENSE_PUBLICEXPENSE)
                    invoiceInfo.SetLawNo(basicInfo.GetLawNo(publicExpenseNo))
                    invoiceInfo.SetInvoiceInfo(invoiceInfoDivision)
                End If
                Dim totalCollection As TotalCollection = style.GetTotalCollection()
                ' 費用額の合計を加算する(件数は後の処理で一旦のみ設定するため)
                invoiceInfo.AddServiceCostCount(1)
                ' Only this slot's public-expense claim is added. The unit total and the full cost
                ' total of the record are also added, so a record with two slots counts its cost
                ' once in each row it reaches.
                invoiceInfo.AddServiceCostAmount(totalCollection.GetUnitNumberTotal())
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(totalCollection.GetPublicExpenseAmountClaimed(publicExpenseNo))
                invoiceInfo.AddServiceCostCostTotal(totalCollection.GetCostAmountTotal())
                ' The row is put back under its key, so later records keep adding to the same
                ' entry.
                Me.invoiceInfoList.Add(key, invoiceInfo)
            End If
        End Sub


    End Class
End Namespace
