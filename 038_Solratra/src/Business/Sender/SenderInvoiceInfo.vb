' Builds, from one claim year, the per-record invoice style objects, the CSV lines and the running
' totals that the invoice send step needs. Each constructor walks the basic invoice records and
' then the seven-style records. Every record becomes a style object keyed by a receipt ID built
' from its fields, and is fed to two aggregators. One updates the per-key InvoiceInfo entries in
' invoiceInfoList; the other adds amounts into the shared iAndI7Info totals. claimYear, the style
' lists, the CSV list, invoiceInfoList and iAndI7Info are not declared here, come from
' AbstractSenderInvoiceInfo, and are all filled during construction.
Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Sender
Imports Business.Sender.TO
Imports diag = System.Diagnostics
Imports System.Text

Namespace Business.Sender

    ''' <summary>
    ''' メイン請求書(請求情報)情報クラス。
    ''' </summary>
    Public Class SenderInvoiceInfo : Inherits AbstractSenderInvoiceInfo

        ''' <summary>
        ''' コンストラクタ。
        ''' </summary>
        ''' <param name="claimYear">請求年度</param>
        Public Sub New(ByVal claimYear As ClaimYear)

            ' The year is stored on the base class before any records are read.
            Me.claimYear = claimYear

            ' InvoiceStyleList と NewInvoiceTableInfoList を作成する
            Dim invoiceBasicInfos As IList = ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear)
            ' Records with style "28" or "27" are skipped entirely: they produce no style object,
            ' no totals and no CSV lines.
            For Each basicInfo As BasicInfo In invoiceBasicInfos
                If basicInfo.GetStyleNo() <> "28" AndAlso basicInfo.GetStyleNo() <> "27" Then
                    ' *************************************************************
                    '   新請求時テーブル情報
                    ' *************************************************************
                    Dim creationInfo As New CreationInfo
                    creationInfo.SetServiceYmd(basicInfo.GetServiceYmm())
                    creationInfo.SetStyleNo(basicInfo.GetStyleNo())
                    creationInfo.SetClaimYmmSeqNo(basicInfo.GetInvoiceYmmSeqNo())
                    ' The factory builds the style from service month, style and sequence number
                    ' plus the record's user. Its basic info and total collection drive every
                    ' aggregation that follows.
                    Dim iStyleInvoice As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(creationInfo, basicInfo.GetUser())

                    '' レセプトIDを生成する(サービス年月-様式番号-被保険者番号-保険者番号-請求年月内連番)
                    Dim invoiceBasicInfoId As New StringBuilder()
                    ' The pieces are joined without separators. Only the sequence number is
                    ' padded, to ten digits, so 37 becomes "0000000037".
                    invoiceBasicInfoId.Append(basicInfo.GetServiceYmm())
                    invoiceBasicInfoId.Append(basicInfo.GetStyleNo())
                    invoiceBasicInfoId.Append(basicInfo.GetInsuredNo())
                    invoiceBasicInfoId.Append(basicInfo.GetInsuranceNo())
                    invoiceBasicInfoId.Append(basicInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))

                    ' 様式リストに格納する
                    invoiceStyleList.Add(invoiceBasicInfoId.ToString(), iStyleInvoice)

                    ' 請求・請求7送付情報リストを更新する
                    Me.SetInvoiceStyleToInvoiceInfoListInfo(iStyleInvoice)

                    ' 請求・請求7送付情報を更新する
                    Me.SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(iStyleInvoice)

                    ' CSVデータを取得する
                    For Each iCsv As String In iStyleInvoice.GetCSVData()
                        ' Every kept basic record adds all its CSV lines to the shared list, so
                        ' basic lines come before all seven-style lines.
                        invoiceAndInvoiceSevenCSVList.Add(iCsv)
                    Next
                End If
            Next

            ' AddCount is called once per section, so iAndI7Info ends with the number of basic
            ' entries plus the number of seven-style entries kept.
            iAndI7Info.AddCount(invoiceStyleList.Count)          ' IAndI7Info.Count にキーの件数を設定する。

            '-----------------------------------------------------------------------------------'
            Dim i7InvoiceBasicInfos As IList

            ' *************************************************************
            '   請求書7情報を作成する。（2104用）
            ' *************************************************************
            i7InvoiceBasicInfos = Nothing
            '2104用
            i7InvoiceBasicInfos = ClaimYearInfo.GetInstance().GetClaimYearInvoiceSevenInfoList2104(claimYear)

            ' Every seven-style record contributes CSV lines. Only records whose service number is
            ' "99" are keyed, counted and summed.
            For Each basicInfo As InvoiceSevenBasicInfo2 In i7InvoiceBasicInfos
                ' *************************************************************
                '   新請求7時テーブル情報
                ' *************************************************************
                Dim iStyleInvoice As IStyleInvoiceSeven2 = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(basicInfo)

                Dim invoiceBasicInfoId As New StringBuilder()
                ' The ID fields are read back from the style object's own basic info, not from the
                ' loop record.
                Dim invoiceBasic As InvoiceSevenBasicInfo2 = iStyleInvoice.GetInvoiceSevenBasicInfo()
                ' The field order differs from the basic ID: service month, style, ten-digit
                ' sequence number, insurance number, defrayer number, insured number and service
                ' number. The defrayer number is padded with spaces to eight characters, so "123"
                ' becomes "123" followed by five spaces.
                invoiceBasicInfoId.Append(invoiceBasic.GetServiceMonth())
                invoiceBasicInfoId.Append(invoiceBasic.GetStyleNo())
                invoiceBasicInfoId.Append(invoiceBasic.GetInvoiceYmmSeqNo().ToString("0000000000"))
                invoiceBasicInfoId.Append(invoiceBasic.GetInsuranceNo())
                invoiceBasicInfoId.Append(invoiceBasic.GetDefrayerNo().PadRight(8))
                invoiceBasicInfoId.Append(invoiceBasic.GetInsuredNo())
                invoiceBasicInfoId.Append(invoiceBasic.GetServiceNo())
                '[継続療養対応]
                If invoiceBasic.GetServiceNo().Equals("99") Then
                    invoiceSevenStyleList.Add(invoiceBasicInfoId.ToString(), iStyleInvoice)

                    ' 請求・請求7送付情報リストを更新する
                    SetInvoiceSevenStyleToInvoiceInfoListInfo(iStyleInvoice)

                    ' 請求・請求7送付情報を更新する
                    SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(iStyleInvoice)
                End If

                ' CSVデータを取得する
                For Each iCsv As String In iStyleInvoice.GetCSVData()
                    invoiceAndInvoiceSevenCSVList.Add(iCsv)
                Next
            Next

            ' Adds only the count of "99" records kept, not all seven-style records read.
            iAndI7Info.AddCount(invoiceSevenStyleList.Count)          ' IAndI7Info.Count にキーの件数を設定する。
        End Sub

        ''' <summary>
        ''' コンストラクタ。
        ''' </summary>
        ''' <param name="claimYear">請求年度</param>
        ''' <param name="styleNo">生成対象様式</param>
        Public Sub New(ByVal claimYear As ClaimYear, ByVal styleNo As String)

            Me.claimYear = claimYear

            ' InvoiceStyleList と NewInvoiceTableInfoList を作成する
            If styleNo = "allStyle" OrElse (styleNo <> "12" AndAlso styleNo <> "24") Then
                Dim invoiceBasicInfos As IList = ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear)
                For Each basicInfo As BasicInfo In invoiceBasicInfos
                    ' Styles "28" and "27" stay excluded even under "allStyle", so asking for one
                    ' of them yields no basic entries and no CSV lines.
                    If basicInfo.GetStyleNo() <> "28" AndAlso basicInfo.GetStyleNo() <> "27" Then
                        If basicInfo.GetStyleNo() = styleNo OrElse styleNo = "allStyle" Then

                            ' *************************************************************
                            '   新請求時テーブル情報
                            ' *************************************************************
                            Dim creationInfo As New CreationInfo
                            creationInfo.SetServiceYmd(basicInfo.GetServiceYmm())
                            creationInfo.SetStyleNo(basicInfo.GetStyleNo())
                            creationInfo.SetClaimYmmSeqNo(basicInfo.GetInvoiceYmmSeqNo())
                            Dim iStyleInvoice As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(creationInfo, basicInfo.GetUser())

                            '' レセプトIDを生成する(サービス年月-様式番号-被保険者番号-保険者番号-請求年月内連番)
                            Dim invoiceBasicInfoId As New StringBuilder()
                            invoiceBasicInfoId.Append(basicInfo.GetServiceYmm())
                            invoiceBasicInfoId.Append(basicInfo.GetStyleNo())
                            invoiceBasicInfoId.Append(basicInfo.GetInsuredNo())
                            invoiceBasicInfoId.Append(basicInfo.GetInsuranceNo())
                            invoiceBasicInfoId.Append(basicInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))

                            ' 様式リストに格納する
                            invoiceStyleList.Add(invoiceBasicInfoId.ToString(), iStyleInvoice)

                            ' 請求・請求7送付情報リストを更新する
                            Me.SetInvoiceStyleToInvoiceInfoListInfo(iStyleInvoice)

                            ' 請求・請求7送付情報を更新する
                            Me.SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(iStyleInvoice)

                            ' CSVデータを取得する
                            For Each iCsv As String In iStyleInvoice.GetCSVData()
                                invoiceAndInvoiceSevenCSVList.Add(iCsv)
                            Next
                        End If
                    End If
                Next

                ' This is inside the If, so the basic count is added only when this section runs.
                iAndI7Info.AddCount(invoiceStyleList.Count)          ' IAndI7Info.Count にキーの件数を設定する。

            End If

            ' -----------------------------------------------------------------------------------'
            Dim i7InvoiceBasicInfos As IList

            ' *************************************************************
            '   請求書7情報を作成する。
            ' *************************************************************
            If styleNo = "allStyle" OrElse styleNo = "12" OrElse styleNo = "24" Then

                i7InvoiceBasicInfos = Nothing
                ' 2104対応
                i7InvoiceBasicInfos = ClaimYearInfo.GetInstance().GetClaimYearInvoiceSevenInfoList2104(claimYear)

                ' The whole year's seven-style records are read and then filtered by style inside
                ' the loop.
                For Each basicInfo As InvoiceSevenBasicInfo2 In i7InvoiceBasicInfos

                    ' Under "allStyle" every record is taken; otherwise only records whose style
                    ' equals the requested "12" or "24".
                    If basicInfo.GetStyleNo() = styleNo OrElse styleNo = "allStyle" Then
                        ' *************************************************************
                        '   新請求7時テーブル情報
                        ' *************************************************************
                        Dim iStyleInvoice As IStyleInvoiceSeven2 = StyleInvoiceSevenFactory.GetBasicInfoInvoiceSeven2(basicInfo)

                        Dim invoiceBasicInfoId As New StringBuilder()
                        Dim invoiceBasic As InvoiceSevenBasicInfo2 = iStyleInvoice.GetInvoiceSevenBasicInfo()
                        invoiceBasicInfoId.Append(invoiceBasic.GetServiceMonth())
                        invoiceBasicInfoId.Append(invoiceBasic.GetStyleNo())
                        invoiceBasicInfoId.Append(invoiceBasic.GetInvoiceYmmSeqNo().ToString("0000000000"))
                        invoiceBasicInfoId.Append(invoiceBasic.GetInsuranceNo())
                        invoiceBasicInfoId.Append(invoiceBasic.GetDefrayerNo().PadRight(8))
                        invoiceBasicInfoId.Append(invoiceBasic.GetInsuredNo())
                        invoiceBasicInfoId.Append(invoiceBasic.GetServiceNo())
                        ' [継続療養対応]
                        If invoiceBasic.GetServiceNo().Equals("99") Then
                            invoiceSevenStyleList.Add(invoiceBasicInfoId.ToString(), iStyleInvoice)

                            ' 請求・請求7送付情報リストを更新する
                            SetInvoiceSevenStyleToInvoiceInfoListInfo(iStyleInvoice)

                            ' 請求・請求7送付情報を更新する
                            SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(iStyleInvoice)
                        End If

                        ' CSVデータを取得する
                        For Each iCsv As String In iStyleInvoice.GetCSVData()
                            invoiceAndInvoiceSevenCSVList.Add(iCsv)
                        Next
                    End If
                Next

                ' This is reached only when the seven-style section runs, so for other styles the
                ' count holds just the basic entries.
                iAndI7Info.AddCount(invoiceSevenStyleList.Count)          ' IAndI7Info.Count にキーの件数を設定する。
            End If

        End Sub

        '_______________________________________________________________________
        '                実装メソッド
        '-----------------------------------------------------------------------'

        ''' <summary>請求・請求7送付情報リストを更新します。</summary>
        ''' <param name="style">請求・請求7様式情報</param>
        Private Sub SetInvoiceStyleToInvoiceInfoListInfo(ByVal style As Business.Invoice.IStyleInvoice)
            ' 請求情報(保険請求、I&I7種サービス（生活保護）、I&I7種サービス（一般高齢）、特定入院者公費請求の情報）
            If Not style.GetBasicInfo().GetUser().IsLifeInsurance() Then
                ' The insurance entry under key "1001" is updated only when the user's
                ' IsLifeInsurance is False. Public expense slots 1 to 3 are tried for every user.
                Me.SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(style)
            End If
            ' 請求情報(公費１〜３請求の情報）
            For no As Short = 1 To 3
                ' Each slot is handled on its own and may land in a different key, depending on
                ' that slot's law number and division. Empty slots return early in the called
                ' method.
                Me.SetInvoiceToPublicExpenseClaimAccordingNo(style, no)
            Next
        End Sub
        ''' <summary>請求7送付情報リストを更新します。</summary>
        ''' <param name="style">請求7様式情報</param>
        Private Sub SetInvoiceSevenStyleToInvoiceInfoListInfo(ByVal style As Business.Benefit.IStyleInvoiceSeven2)
            Dim basic As Business.Benefit.TO.InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo()

            Dim i7no As Integer = 0

            ' i7no becomes the first digit of the key: 1 when IsLifeInsurance is False, 2 when it
            ' is True.
            If (Not basic.GetUser.IsLifeInsurance) Then
                i7no = 1
            Else
                i7no = 2
            End If

            ' ex.保険請求&I&I7種サービス　or 生活保護請求
            Dim key As String = CType(i7no, String) & "00" & CType(2, String)
            ' The key is i7no, then "00", then "2", giving "1002" or "2002". This keeps
            ' seven-style totals apart from the "1001" basic insurance entry.
            Dim invoiceInfo As Business.Sender.TO.InvoiceInfo = Nothing

            ' An existing entry is taken out, added to, and put back at the end, so the key is
            ' added only once. A new entry gets its insurance or public expense flag, and law
            ' number "00" or "12", from the same IsLifeInsurance test.
            If invoiceInfoList.Contains(key) Then
                invoiceInfo = CType(invoiceInfoList(key), Business.Sender.TO.InvoiceInfo)
                invoiceInfoList.Remove(key)
            Else
                invoiceInfo = New Business.Sender.TO.InvoiceInfo
                If (Not basic.GetUser.IsLifeInsurance) Then
                    invoiceInfo.SetInsurancePublicExpense(Business.Sender.TO.InvoiceInfo.INSURANCE_PUBLIC_EXPENSE_INSURANCE)
                    invoiceInfo.SetLawNo("00")
                Else
                    invoiceInfo.SetInsurancePublicExpense(Business.Sender.TO.InvoiceInfo.INSURANCE_PUBLIC_EXPENSE_PUBLIC_EXPENSE)
                    invoiceInfo.SetLawNo("12")
                End If
                invoiceInfo.SetInvoiceInfo(Business.Sender.TO.InvoiceInfo.INVOICE_INFO_MAIN_INSTRUCTION_SEVEN)
            End If

            invoiceInfo.AddServiceCostCount(1)
            ' The service unit total feeds the unit column for both kinds of user.
            invoiceInfo.AddServiceCostAmount(basic.GetServiceUnitageTotal())

            ' The claimed amount always goes to the cost total, then to insurance or to public
            ' expense, with zeros added to the rest. For example, 5000 for a user whose
            ' IsLifeInsurance is False adds 5000 to cost, 5000 to insurance and 0 to public
            ' expense.
            If (Not basic.GetUser.IsLifeInsurance()) Then
                invoiceInfo.AddServiceCostCostTotal(basic.GetAmountClaimed())
                invoiceInfo.AddServiceCostInsuranceAmountClaimed(basic.GetAmountClaimed())
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(0)
                invoiceInfo.AddServiceCostUserWeightedAmount(0)
            Else
                invoiceInfo.AddServiceCostCostTotal(basic.GetAmountClaimed())
                invoiceInfo.AddServiceCostInsuranceAmountClaimed(0)
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(basic.GetAmountClaimed())
                invoiceInfo.AddServiceCostUserWeightedAmount(0)
            End If

            ' 請求・請求7送付情報リストを更新する
            invoiceInfoList.Add(key, invoiceInfo)

        End Sub

        ''' <summary>請求・請求7送付情報を更新します。</summary>
        ''' <param name="style">請求・請求7様式情報</param>
        Private Sub SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(ByVal style As Business.Invoice.IStyleInvoice)
            ' Adds this record's main, specific imprisoned person and trading-volume amounts into
            ' iAndI7Info, then the same three parts for public expense slots 1 to 3. It runs for
            ' every kept basic record, whatever the user's IsLifeInsurance value.
            Dim total As TotalCollection = style.GetTotalCollection()

            ' ----  保険請求(本人分)
            iAndI7Info.AddMainRewardInsuranceAmountClaimed(total.GetAmountClaimed())

            ' ----  保険請求(特定入院者分)
            iAndI7Info.AddSpecificImprisonedPersonInsuranceAmountClaimed(total.GetImprisonedPersonAmountClaimed())

            ' ----  保険請求(老人取引分)
            iAndI7Info.AddTradingVolumeInsuranceAmountClaimed(total.GetTradingVolumeAmountClaimed())

            ' ----  公費請求１（本人分）
            ' ----  公費請求２（本人分）
            ' ----  公費請求３（本人分）
            ' ----  公費請求１（特定入院者分）
            ' ----  公費請求２（特定入院者分）
            ' ----  公費請求３（特定入院者分）
            ' ----  公費請求１（老人取引分）
            ' ----  公費請求２（老人取引分）
            ' ----  公費請求３（老人取引分）
            ' ----  合計
            For no As Short = 1 To 3
                ' No slot number is passed to iAndI7Info, so slots 1 to 3 are summed into one
                ' figure per part.
                iAndI7Info.AddMainRewardPublicExpenseAmountClaimed(total.GetPublicExpenseAmountClaimed(no))
                iAndI7Info.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(total.GetImprisonedPublicExpensePersonAmountClaimed(no))
                iAndI7Info.AddTradingVolumePublicExpenseAmountClaimed(total.GetTradingVolumePublicExpenseAmountClaimed(no))
            Next
        End Sub

        ''' <summary>請求・請求7送付情報を更新します。</summary>
        ''' <param name="style">請求7様式情報</param>
        Private Sub SetInvoiceSevenStyleToInvoiceAndInvoiceSevenInfo(ByVal style As Business.Benefit.IStyleInvoiceSeven2)
            Dim inv7basic As Business.Benefit.TO.InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo()

            ' Only the record's claimed amount is added. It goes to the insurance column when
            ' IsLifeInsurance is False, otherwise to public expense, matching how
            ' SetInvoiceSevenStyleToInvoiceInfoListInfo splits it.
            If (Not inv7basic.IsLifeInsurance()) Then
                ' *******  保険請求(本人分)
                iAndI7Info.AddMainRewardInsuranceAmountClaimed(inv7basic.GetAmountClaimed())
            Else
                ' *******  公費請求1(本人分)
                iAndI7Info.AddMainRewardPublicExpenseAmountClaimed(inv7basic.GetAmountClaimed())
            End If

        End Sub

        ''' <summary>請求・請求7送付情報リスト(保険請求、I&I7種サービス、特定入院者分保険請求の情報)を更新します。</summary>
        ''' <param name="style">請求・請求7様式情報</param>
        Private Sub SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(ByVal style As Business.Invoice.IStyleInvoice)
            ' 保険請求、I&I7種サービス、特定入院者分保険請求の情報を更新する
            Dim key As String = CType(1, String) & "00" & CType(1, String)
            ' The fixed key "1001" gathers the qualifying basic records into one entry, which the
            ' first such record creates with law number "00" and the first main instruction
            ' division.
            Dim invoiceInfo As Business.Sender.TO.InvoiceInfo = Nothing
            ' As in the seven-style method, the entry is removed and re-added so its key is added
            ' once.
            If invoiceInfoList.Contains(key) Then
                invoiceInfo = CType(invoiceInfoList(key), Business.Sender.TO.InvoiceInfo)
                invoiceInfoList.Remove(key)
            Else
                invoiceInfo = New Business.Sender.TO.InvoiceInfo
                invoiceInfo.SetInsurancePublicExpense(Business.Sender.TO.InvoiceInfo.INSURANCE_PUBLIC_EXPENSE_INSURANCE)
                invoiceInfo.SetLawNo("00")
                invoiceInfo.SetInvoiceInfo(Business.Sender.TO.InvoiceInfo.INVOICE_INFO_MAIN_INSTRUCTION_FIRST)
            End If

            ' コントロールマスタへの送信情報を更新する
            Dim total As TotalCollection = style.GetTotalCollection()

            ' ----  サービス件数累計
            invoiceInfo.AddServiceCostCount(1)
            ' ----  サービス単位数累計
            invoiceInfo.AddServiceCostAmount(total.GetUnitNumberTotal())
            invoiceInfo.AddServiceCostAmount(total.GetTradingVolumeUnitNumberTotal())
            ' ----  サービス費用額累計
            invoiceInfo.AddServiceCostCostTotal(total.GetCostAmountTotal())
            invoiceInfo.AddServiceCostCostTotal(total.GetTradingVolumeCostAmountTotal())
            ' ----  保険請求額累計
            invoiceInfo.AddServiceCostInsuranceAmountClaimed(total.GetAmountClaimed())
            invoiceInfo.AddServiceCostInsuranceAmountClaimed(total.GetTradingVolumeAmountClaimed())
            ' ----  公費請求額累計
            For no As Short = 1 To 3
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(total.GetPublicExpenseAmountClaimed(no))
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(total.GetTradingVolumePublicExpenseAmountClaimed(no))
            Next
            ' ----  利用者負担額累計
            invoiceInfo.AddServiceCostUserWeightedAmount(total.GetUserWeightedAmountTotal())
            ' User weighted amounts are summed on this entry; the public expense entries do not
            ' receive them.
            invoiceInfo.AddServiceCostUserWeightedAmount(total.GetTradingVolumeUserWeightedAmountTotal())

            ' 特定入院者
            If total.IsImprisonedPerson() Then
                ' ----  件数
                invoiceInfo.AddSpecificImprisonedPersonCount(1)
                ' ----  費用額
                invoiceInfo.AddSpecificImprisonedPersonCostTotal(total.GetImprisonedCostAmountTotal())
                ' ----  保険請求額
                invoiceInfo.AddSpecificImprisonedPersonInsuranceAmountClaimed(total.GetImprisonedPersonAmountClaimed())
                ' ----  利用者負担額
                invoiceInfo.AddSpecificImprisonedPersonUserWeightedAmount(total.GetImprisonedUserWeightedAmountTotal())

                ' ----  公費請求額
                For no As Short = 1 To 3
                    ' Specific imprisoned person figures are added only when IsImprisonedPerson is
                    ' True, and have no trading-volume part.
                    invoiceInfo.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(total.GetImprisonedPublicExpensePersonAmountClaimed(no))
                Next
            End If

            ' 請求・請求7送付情報リストを更新する
            invoiceInfoList.Add(key, invoiceInfo)
        End Sub

        ''' <summary>請求・請求7送付情報リストを更新します。</summary>
        ''' <param name="style">請求・請求7様式情報</param>
        ''' <param name="publicExpenseNo">公費No</param>
        Private Sub SetInvoiceToPublicExpenseClaimAccordingNo(ByVal style As Business.Invoice.IStyleInvoice, ByVal publicExpenseNo As Short)
            ' 公費請求の情報
            Dim basic As Business.Invoice.TO.BasicInfo = style.GetBasicInfo()
            ' An empty slot returns before any key is built, so no entry is created or touched for
            ' it.
            If basic.GetBasicPublicExpense(publicExpenseNo) Is Nothing Then
                Return
            End If

            Dim invoiceInfoDivision As Business.Sender.TO.InvoiceInfo.InvoiceInfoDivision
            ' Law number "12" selects INVOICE_INFO_ACCESSION and any other value selects the main
            ' instruction division; the division also becomes part of the key.
            If basic.GetBasicPublicExpense(publicExpenseNo).GetLawNo().Equals("12") Then
                invoiceInfoDivision = Business.Sender.TO.InvoiceInfo.INVOICE_INFO_ACCESSION  ' 請求内容区分 (引受)
            Else
                invoiceInfoDivision = Business.Sender.TO.InvoiceInfo.INVOICE_INFO_MAIN_INSTRUCTION ' 請求内容区分 (本書)
            End If

            ' The key is "2", then the slot's law number, then the division as text. Records with
            ' the same law number and division therefore share one entry, whichever slot (1 to 3)
            ' they sit in.
            Dim key As String = CType(2, String) & basic.GetLawNo(publicExpenseNo) & CType(invoiceInfoDivision, String)

            ' コントロールマスタへの送信情報を作成する
            Dim invoiceInfo As Business.Sender.TO.InvoiceInfo = Nothing
            ' The entry is removed and re-added below so its key is added only once.
            If invoiceInfoList.Contains(key) Then
                invoiceInfo = CType(invoiceInfoList(key), Business.Sender.TO.InvoiceInfo)
                invoiceInfoList.Remove(key)
            Else
                invoiceInfo = New Business.Sender.TO.InvoiceInfo
                invoiceInfo.SetInsurancePublicExpense(Business.Sender.TO.InvoiceInfo.INSURANCE_PUBLIC_EXPENSE_PUBLIC_EXPENSE)
                ' The entry keeps the law number of the slot that created it; later records
                ' sharing the key reuse that entry.
                invoiceInfo.SetLawNo(basic.GetLawNo(publicExpenseNo))
                invoiceInfo.SetInvoiceInfo(invoiceInfoDivision)
            End If

            ' 公費請求
            Dim total As TotalCollection = style.GetTotalCollection()
            ' A record counts only if this slot's main plus trading-volume claim is non-zero: 0
            ' and 300 count, while 0 and 0 skip the additions, yet the entry is still stored
            ' below. The specific imprisoned person block after this uses its own test, on the
            ' slot's imprisoned amount.
            If total.GetPublicExpenseAmountClaimed(publicExpenseNo) + total.GetTradingVolumePublicExpenseAmountClaimed(publicExpenseNo) <> 0 Then

                ' ----  サービス件数累計
                invoiceInfo.AddServiceCostCount(1)
                ' ----  サービス単位数累計
                invoiceInfo.AddServiceCostAmount(total.GetUnitNumberTotal())
                ' Units and costs are the record's whole totals, not split by slot, so a record
                ' with two non-zero slots adds its full units once for each of them.
                invoiceInfo.AddServiceCostAmount(total.GetTradingVolumeUnitNumberTotal())
                ' ----  公費請求額累計
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(total.GetPublicExpenseAmountClaimed(publicExpenseNo))
                invoiceInfo.AddServiceCostPublicExpenseAmountClaimed(total.GetTradingVolumePublicExpenseAmountClaimed(publicExpenseNo))
                ' ----  サービス費用額累計
                invoiceInfo.AddServiceCostCostTotal(total.GetCostAmountTotal())
                invoiceInfo.AddServiceCostCostTotal(total.GetTradingVolumeCostAmountTotal())

            End If

            ' 特定入院者
            If total.IsImprisonedPerson() AndAlso total.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo) <> 0 Then
                ' ----  件数
                invoiceInfo.AddSpecificImprisonedPersonCount(1)
                ' ----  費用額
                invoiceInfo.AddSpecificImprisonedPersonCostTotal(total.GetImprisonedCostAmountTotal())

                ' ----  公費請求額
                invoiceInfo.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(total.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo))
            End If

            ' 請求・請求7送付情報リストを更新する
            invoiceInfoList.Add(key, invoiceInfo)
        End Sub

    End Class
End Namespace
