' Builds the send-side invoice information for one claim year from that year's basic-info records,
' handling only style numbers "28" and "27" and skipping all others. For each handled record the
' constructor creates the computed style object through its factory and files it under a composite
' key. It adds the record's totals to the per-division summary entries in invoiceInfoList and to
' the running totals in soIAndI73Info, and appends its CSV lines to invoiceAndInvoiceSevenCSVList.
' This state lives in fields of AbstractSenderInvoiceInfo and is complete once the constructor
' returns, since the private helpers are called only from it.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

    ''' <summary>
    ''' 送信用情報を提供するクラス(ＳＯ請求書類指定分)
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SenderSOInvoiceInfo
        Inherits AbstractSenderInvoiceInfo

        Public Sub New(ByVal claimYear As ClaimYear)
            Me.claimYear = claimYear
            '過誤請求および追加請求書類の取得
            Dim invoiceBasicInfoList As IList = ClaimYearInfo.GetInstance().GetClaimYearInvoiceBasicInfoList(claimYear) '返戻がないので過誤のみ
            '請求情報の作成
            For Each basic As BasicInfo In invoiceBasicInfoList
                '処理対象は様式区分３の請求様式
                If (basic.GetStyleNo() = "28") Then
                    ' A style "28" record goes through the SO factory; the record carries only the
                    ' service month, style number and sequence number, and the user is passed
                    ' separately.
                    Dim style As IStyleInvoiceSevenSO = Nothing
                    Dim record As New InvoiceSevenSOResult
                    record.SetServiceMonth(basic.GetServiceYmm)
                    record.SetStyleNo(basic.GetStyleNo)
                    record.SetInvoiceYmmSeqNo(basic.GetInvoiceYmmSeqNo)
                    style = StyleInvoiceSevenSOFactory.GetBasicInfoInvoiceSevenSO(record, basic.GetUser)

                    ' The key is service month, style number, insured number, insurance number and
                    ' the sequence number padded to ten digits, e.g. sequence 42 becomes
                    ' "0000000042", so records that differ only in sequence number get distinct
                    ' keys.
                    Dim key As New Text.StringBuilder
                    key.Append(basic.GetServiceYmm)
                    key.Append(basic.GetStyleNo)
                    key.Append(basic.GetInsuredNo)
                    key.Append(basic.GetInsuranceNo)
                    key.Append(basic.GetInvoiceYmmSeqNo.ToString("0000000000"))
                    ' Style "28" objects go into invoiceSevenStyleList and style "27" objects into
                    ' invoiceStyleList, each under the key built above.
                    invoiceSevenStyleList.Add(key.ToString(), style)

                    'TOへの値の設定
                    SetInvoiceStyleThreeToInvoiceInfoListInfo(style)
                    'TOへの値の設定(請求書情報一覧(ＳＯ分))
                    SetInvoiceStyleToSOInfo(style)

                    'CSV用のデータを保持
                    For Each csv As String In style.GetCSVData()
                        ' CSV lines from both styles go into one list in the order the records are
                        ' read.
                        invoiceAndInvoiceSevenCSVList.Add(csv)
                    Next
                End If

                ' A style "27" record takes the same steps as "28" but uses IStyleInvoice, a
                ' CreationInfo record and the non-SO helpers; a record can match only one of the
                ' two checks.
                If (basic.GetStyleNo() = "27") Then
                    Dim style As IStyleInvoice = Nothing
                    Dim record As New CreationInfo
                    record.SetServiceYmd(basic.GetServiceYmm)
                    record.SetStyleNo(basic.GetStyleNo)
                    record.SetClaimYmmSeqNo(basic.GetInvoiceYmmSeqNo)
                    style = StyleInvoiceFactory.GetBasicInfoInvoice(record, basic.GetUser)

                    Dim key As New Text.StringBuilder
                    key.Append(basic.GetServiceYmm)
                    key.Append(basic.GetStyleNo)
                    key.Append(basic.GetInsuredNo)
                    key.Append(basic.GetInsuranceNo)
                    key.Append(basic.GetInvoiceYmmSeqNo.ToString("0000000000"))
                    invoiceStyleList.Add(key.ToString(), style)

                    'TOへの値の設定
                    SetInvoiceStyleToInvoiceInfoListInfo(style)
                    'TOへの値の設定(請求書情報一覧(ＳＯ分))
                    SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(style)

                    'CSV用のデータを保持
                    For Each csv As String In style.GetCSVData()
                        invoiceAndInvoiceSevenCSVList.Add(csv)
                    Next
                End If
            Next

            '合計を取得
            soIAndI73Info.AddCount(invoiceStyleList.Count)
            ' The count in soIAndI73Info is the sum of both lists, e.g. three style "27" entries
            ' and two style "28" entries give 5.
            soIAndI73Info.AddCount(invoiceSevenStyleList.Count)
        End Sub


        ''' <summary>
        ''' TOへの値の設定(請求情報計算書類)
        ''' </summary>
        ''' <param name="style">計算した請求書情報</param>
        ''' <remarks></remarks>
        Private Sub SetInvoiceStyleToInvoiceInfoListInfo(ByVal style As IStyleInvoice)
            ' The insured part is added only when IsLifeInsurance is False, while all three public
            ' expense slots are tried for every record; the helper skips empty slots.
            Dim basic As BasicInfo = style.GetBasicInfo

            '① 被保険者分を集計する TO保険者公費区分１(保険)
            If (basic.GetUser().IsLifeInsurance() = False) Then
                SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(style)
            End If

            '② 公費額請求を集計する TO保険者公費区分2(公費)
            '公費法適用番号から額請求/被請求割合
            For publicExpenseNo As Short = 1 To 3
                SetInvoiceToPublicExpenseClaimAccordingNo(style, publicExpenseNo)
            Next
        End Sub

        ''' <summary>
        ''' 集計する(①被保険者分（被保険者/高齢総括/施設請求）)
        ''' </summary>
        ''' <param name="style">作成した請求書一覧</param>
        ''' <remarks></remarks>
        Private Sub SetInvoiceToInsuranceClaimItacServiceAndFacilitiesService(ByVal style As IStyleInvoice)
            ' 1 & "00" & 5 concatenates to "1005", so every insured style "27" record adds to the
            ' same single entry.
            Dim key As String = 1 & "00" & 5
            Dim info As [TO].InvoiceInfo = Nothing
            'keyのObjectがあるか
            If (invoiceInfoList.Contains(key)) Then
                info = CType(invoiceInfoList(key), [TO].InvoiceInfo)
                '既存objectの削除
                invoiceInfoList.Remove(key)
            Else
                'objectの生成
                info = New [TO].InvoiceInfo
                info.SetInsurancePublicExpense([TO].InvoiceInfo.InsurancePublicExpenseDivision.INSURANCE)
                info.SetLawNo("00")
                info.SetInvoiceInfo([TO].InvoiceInfo.InvoiceInfoDivision.INVOICE_23_24_25)
            End If

            'createしたObjectへの値の加算
            Dim collection As TotalCollection = style.GetTotalCollection
            ' Each call counts one invoice and adds the record's totals; the public expense
            ' amounts of all three slots are summed into the same field.
            info.AddServiceCostCount(1)
            info.AddServiceCostAmount(collection.GetUnitNumberTotal) '単位数集計は被保険者のみ
            info.AddServiceCostCostTotal(collection.GetCostAmountTotal) '費用合計集計は被保険者のみ
            info.AddServiceCostInsuranceAmountClaimed(collection.GetAmountClaimed) '保険請求額集計は被保険者のみ
            For publicExpenseNo As Short = 1 To 3
                info.AddServiceCostPublicExpenseAmountClaimed(collection.GetPublicExpenseAmountClaimed(publicExpenseNo)) '公１～３申請額集計は被保険者のみ
            Next
            info.AddServiceCostUserWeightedAmount(collection.GetUserWeightedAmountTotal)

            '再作成したObjectを登録する
            invoiceInfoList.Add(key, info)
        End Sub

        ''' <summary>
        ''' 集計する(②公費額請求を集計する)
        ''' </summary>
        ''' <param name="style">作成した請求書一覧</param>
        ''' <param name="publicExpenseNo"></param>
        ''' <remarks></remarks>
        Private Sub SetInvoiceToPublicExpenseClaimAccordingNo(ByVal style As IStyleInvoice, ByVal publicExpenseNo As Short)
            Dim basic As BasicInfo = style.GetBasicInfo
            ' An empty slot contributes nothing, so a record with no public expenses leaves
            ' invoiceInfoList unchanged here.
            If (basic.GetBasicPublicExpense(publicExpenseNo) Is Nothing) Then
                Return
            End If

            Dim division As [TO].InvoiceInfo.InvoiceInfoDivision
            ' Law number "12" shares the division used for insured entries; any other law number
            ' goes to INVOICE_99.
            If (basic.GetBasicPublicExpense(publicExpenseNo).GetLawNo().Equals("12")) Then
                division = [TO].InvoiceInfo.InvoiceInfoDivision.INVOICE_23_24_25
            Else
                division = [TO].InvoiceInfo.InvoiceInfoDivision.INVOICE_99
            End If

            ' The key joins 2, the slot's law number and the division enum's numeric value, so
            ' entries are split by law number and division, e.g. law "12" gives "212" followed by
            ' that value.
            Dim key As String = 2 & basic.GetLawNo(publicExpenseNo) & division
            Dim info As [TO].InvoiceInfo = Nothing
            'keyのObjectがあるか
            If (invoiceInfoList.Contains(key)) Then
                info = CType(invoiceInfoList(key), [TO].InvoiceInfo)
                '既存objectの削除
                invoiceInfoList.Remove(key)
            Else
                'objectの生成
                info = New [TO].InvoiceInfo
                info.SetInsurancePublicExpense([TO].InvoiceInfo.InsurancePublicExpenseDivision.PUBLICEXPENSE)
                info.SetLawNo(basic.GetLawNo(publicExpenseNo))
                info.SetInvoiceInfo(division)
            End If

            'createしたObjectへの値の加算
            Dim collection As TotalCollection = style.GetTotalCollection
            ' Unlike the insured entry, no insurance claim or user-borne amount is added here, and
            ' only the current slot's public expense amount is added.
            info.AddServiceCostCount(1)
            info.AddServiceCostAmount(collection.GetUnitNumberTotal) '単位数集計(法適用１～で集計しているが）
            info.AddServiceCostPublicExpenseAmountClaimed(collection.GetPublicExpenseAmountClaimed(publicExpenseNo)) '※この値は１度しか集計されていないっぽい(もっと集計してもいいかも)
            info.AddServiceCostCostTotal(collection.GetCostAmountTotal)

            '再作成したObjectを登録する
            invoiceInfoList.Add(key, info)
        End Sub

        ''' <summary>
        ''' TOへの値の設定(請求書情報SO計算書類)
        ''' </summary>
        ''' <param name="style">計算した請求書情報</param>
        ''' <remarks></remarks>
        Private Sub SetInvoiceStyleToInvoiceAndInvoiceSevenInfo(ByVal style As IStyleInvoice)
            ' Every amount here is added to running totals, so soIAndI73Info ends with the sum
            ' over all style "27" records plus what SetInvoiceStyleToSOInfo adds for style "28".
            Dim collection As TotalCollection = style.GetTotalCollection()
            Me.soIAndI73Info.SetStyleNo(style.GetBasicInfo().GetStyleNo())

            ' Both callers pass only "27" or "28" records, so the identification number is set on
            ' every call, and the style number keeps the value of the last record processed.
            If (style.GetBasicInfo().GetStyleNo() = "27" OrElse style.GetBasicInfo().GetStyleNo() = "28") Then  '様式は最後に請求されたものになる
                Me.soIAndI73Info.SetIdentificationNo("7113") '事前に単票で請求を行っている様式では値が固定される
            End If

            '主たる賞与 保険請求額の集計
            Me.soIAndI73Info.AddMainRewardInsuranceAmountClaimed(collection.GetAmountClaimed())

            '事前に単票請求を行った「障害児施設給付費請求分」と「食費等利用者負担額徴収関連」は金額に上限があるため現在の累積値を元に残数を求める
            '障害児施設給付費 保険請求額の集計
            Me.soIAndI73Info.AddSpecificImprisonedPersonInsuranceAmountClaimed(collection.GetImprisonedPersonAmountClaimed())
            '食費等利用者負担額徴収関連 保険請求額の集計
            Me.soIAndI73Info.AddTradingVolumeInsuranceAmountClaimed(collection.GetTradingVolumeAmountClaimed())

            '公費額請求を集計する
            For publicExpenseNo As Short = 1 To 3 '公１～３

                '主たる賞与 公費額請求額の集計
                Me.soIAndI73Info.AddMainRewardPublicExpenseAmountClaimed(collection.GetPublicExpenseAmountClaimed(publicExpenseNo))

                '事前に単票請求を行った「障害児施設給付費請求分」と「食費等利用者負担額徴収関連」は金額に上限があるため現在の累積値を元に残数を求める
                '障害児施設給付費 公費額請求額の集計
                Me.soIAndI73Info.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(collection.GetImprisonedPublicExpensePersonAmountClaimed(publicExpenseNo))
                '食費等利用者負担額徴収関連 公費額請求額の集計
                Me.soIAndI73Info.AddTradingVolumePublicExpenseAmountClaimed(collection.GetTradingVolumePublicExpenseAmountClaimed(publicExpenseNo))
            Next
        End Sub


        ''' <summary>
        ''' TOへの値の設定(請求情報計算書類)
        ''' </summary>
        ''' <param name="style">計算した請求書情報</param>
        ''' <remarks></remarks>
        Private Sub SetInvoiceStyleThreeToInvoiceInfoListInfo(ByVal style As IStyleInvoiceSevenSO)
            Dim basic As BasicInfo = style.GetBasicInfo

            Dim info As [TO].InvoiceInfo
            Dim initialKey As Integer ' キーの生成初項
            Dim key As String
            Dim collection As TotalCollection = style.GetTotalCollection()

            ' initialKey is 1 for non-life-insurance users and 2 otherwise, giving the key "1006"
            ' or "2006", which keeps style "28" totals apart from the "1005" entry used for style
            ' "27".
            initialKey = 0
            If (basic.GetUser().IsLifeInsurance() = False) Then
                initialKey = 1
            Else
                initialKey = 2
            End If
            key = initialKey & "00" & 6
            info = Nothing
            If (invoiceInfoList.Contains(key)) Then
                info = CType(invoiceInfoList(key), [TO].InvoiceInfo)
                '既存objectの削除
                invoiceInfoList.Remove(key)
            Else
                'objectの生成
                info = New [TO].InvoiceInfo
                ' The division and law number are set only when the entry is first created, from
                ' the user of the record that created it.
                If (basic.GetUser().IsLifeInsurance() = False) Then
                    info.SetInsurancePublicExpense([TO].InvoiceInfo.InsurancePublicExpenseDivision.INSURANCE)
                    info.SetLawNo("00")
                Else
                    info.SetInsurancePublicExpense([TO].InvoiceInfo.InsurancePublicExpenseDivision.PUBLICEXPENSE)
                    info.SetLawNo("12")
                End If
                info.SetInvoiceInfo([TO].InvoiceInfo.InvoiceInfoDivision.INVOICE_26)
            End If

            'createしたObjectへの値の加算
            info.AddServiceCostCount(1)
            info.AddServiceCostAmount(collection.GetUnitNumberTotal)

            ' For these users the cost total is the insurance claim plus the three public expense
            ' claims, e.g. 1000 + 200 + 0 + 50 = 1250, and each public expense amount is also
            ' added on its own.
            If (basic.GetUser().IsLifeInsurance() = False) Then
                For publicExpenseNo As Short = 1 To 3
                    '②額請求を集計する TO保険者公費区分2(公費)　法適用番号の若い順から集計
                    info.AddServiceCostPublicExpenseAmountClaimed(collection.GetPublicExpenseAmountClaimed(publicExpenseNo))
                Next

                info.AddServiceCostInsuranceAmountClaimed(collection.GetAmountClaimed())
                info.AddServiceCostCostTotal( _
                    collection.GetAmountClaimed() + _
                    collection.GetPublicExpenseAmountClaimed(1) + _
                    collection.GetPublicExpenseAmountClaimed(2) + _
                    collection.GetPublicExpenseAmountClaimed(3) _
                )

                info.AddServiceCostUserWeightedAmount(0) '３様式で参照されることはない
            Else
                ' For other users the cost total is the same sum, the insurance amount adds zero,
                ' and the three public expense amounts are added as a single sum.
                info.AddServiceCostCostTotal( _
                    collection.GetAmountClaimed() + _
                    collection.GetPublicExpenseAmountClaimed(1) + _
                    collection.GetPublicExpenseAmountClaimed(2) + _
                    collection.GetPublicExpenseAmountClaimed(3) _
                )
                info.AddServiceCostInsuranceAmountClaimed(0) '保険給付費は請求されない
                info.AddServiceCostPublicExpenseAmountClaimed( _
                    collection.GetPublicExpenseAmountClaimed(1) + _
                    collection.GetPublicExpenseAmountClaimed(2) + _
                    collection.GetPublicExpenseAmountClaimed(3) _
                ) '公費給付費は、すべて集計しTO公費１に値を加算する
                info.AddServiceCostUserWeightedAmount(0)
            End If

            '再作成したObjectを登録する
            invoiceInfoList.Add(key, info)
        End Sub

        ''' <summary>
        ''' TOへの値の設定(請求書情報SO計算書類)
        ''' </summary>
        ''' <param name="style">計算した請求書情報</param>
        ''' <remarks></remarks>
        Private Sub SetInvoiceStyleToSOInfo(ByVal style As IStyleInvoiceSevenSO)
            ' Style "28" adds only the main insurance and public expense totals; the two capped
            ' categories that style "27" adds are not touched here.
            Dim collection As TotalCollection = style.GetTotalCollection()
            Me.soIAndI73Info.SetStyleNo(style.GetBasicInfo().GetStyleNo())

            If (style.GetBasicInfo().GetStyleNo() = "27" OrElse style.GetBasicInfo().GetStyleNo() = "28") Then '様式は最後に請求されたものになる
                Me.soIAndI73Info.SetIdentificationNo("7113") '事前に単票で請求を行っている様式では値が固定される
            End If

            '主たる賞与 保険請求額の集計
            Me.soIAndI73Info.AddMainRewardInsuranceAmountClaimed(collection.GetAmountClaimed)

            '公費額請求を集計する
            For publicExpenseNo As Short = 1 To 3 '公１～３

                '主たる賞与 公費額請求額の集計
                Me.soIAndI73Info.AddMainRewardPublicExpenseAmountClaimed(collection.GetPublicExpenseAmountClaimed(publicExpenseNo))
            Next
        End Sub

    End Class

End Namespace
