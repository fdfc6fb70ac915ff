' Builds a CSV of fixed-layout records that summarize one submission's invoice entries. It writes
' an H1 header, then one record per entry chosen by the entry's insurance/public-expense division
' and invoice division, then insurance (H4) and public-expense (H7) total records. CreateCsv owns
' two InvoiceInfo accumulators. Each row builder that receives one passes the entry's amounts into
' it through SetSumInvoiceInfo, so the total records can only be built after the loop.
' Public-expense rows advance a counter that caps the detailed D1 records, and law-number "12"
' entries are held back as one T2 record written last. Fee names and specific-entrant flags for D1
' come from the public expense master through SenderDataController.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' Keeps no state between CreateCsv calls apart from the output folder and file name; every
    ''' record layout is built fresh on each call.
    ''' </summary>
    Public Class InvoiceInfoSOReportWrite

#Region " メンバ変数 "

        ' 公費明細最大行数
        Private Const MaxKohiDetailRow As Integer = 15

        ' CSV出力パス
        Private filePath As String

        ' CSV出力ファイル名
        Private fileName As String
#End Region

#Region " コンストラクタ "

        ''' <summary>
        ''' Stores the folder and file name, which CreateCsv later passes unchanged to CsvWriter;
        ''' nothing is checked here.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub
#End Region

#Region " メソッド "

        ''' <summary>
        ''' Records reach the CSV in the order AddRecord is called. The order is H1, then one record
        ''' per entry in list order (H2, H3, D1, T1 or T3), then H4, H7 and finally the held T2
        ''' record. Write runs once, after all of them.
        ''' </summary>
        Public Sub CreateCsv(ByVal sendInvoice As ISenderInvoiceInfo)

            Dim outcsv As New CsvWriter(filePath, fileName)
            ' Counts only public-expense entries of the first two divisions whose law number is
            ' not "12". Insurance, law-12 and InvoiceSevenSO entries leave it unchanged.
            Dim layoutNo As Integer = 0
            ' Accumulator for insurance entries of both invoice divisions. It is read only by the
            ' H4 record after the loop.
            Dim insuranceInvoiceInfo As InvoiceInfo
            ' Starts as an empty list. Each law-12 entry replaces it rather than appending, so
            ' only the last such entry's T2 record is written. With no law-12 entry, the empty
            ' list itself is passed to AddRecord.
            Dim kohiInvoiceInfo1 As New ArrayList
            ' 保険　合計
            insuranceInvoiceInfo = New InvoiceInfo
            ' Accumulator for every public-expense entry, including law-12, T3 and overflowed
            ' rows, so the H7 totals also cover rows that got no detail record.
            Dim publicExpenseInvoiceInfo As New InvoiceInfo
            ' ヘッダ設定
            outcsv.AddRecord(GetHead(sendInvoice))
            Dim sendinvoiceinfo As InvoiceInfo
            ' An entry whose division values match none of the cases below is neither written nor
            ' added to any total.
            For Each sendinvoiceinfo In sendInvoice.GetInvoiceInfoList
                Select Case sendinvoiceinfo.GetInsurancePublicExpense
                    Case sendinvoiceinfo.InsurancePublicExpenseDivision.Insurance
                        ' Both insurance divisions write twelve-field records with identical value
                        ' order and add into the same accumulator, so H4 totals them together.
                        Select Case sendinvoiceinfo.GetInvoiceInfo
                            Case sendinvoiceinfo.InvoiceInfoDivision.InvoiceSO
                                ' 請求情報に関連するデータを設定する
                                outcsv.AddRecord(SetInsuranceInvoiceInfoData1(sendinvoiceinfo, insuranceInvoiceInfo))
                            Case sendinvoiceinfo.InvoiceInfoDivision.InvoiceSevenSO
                                ' 請求情報に関連するデータを設定する
                                outcsv.AddRecord(SetInsuranceInvoiceInfoData2(sendinvoiceinfo, insuranceInvoiceInfo))
                        End Select
                    ' Public-expense entries split three ways: law 12 is held as T2, other laws in
                    ' the two listed divisions become D1 or T1, and InvoiceSevenSO becomes T3.
                    Case sendinvoiceinfo.InsurancePublicExpenseDivision.PublicExpense
                        Select Case sendinvoiceinfo.GetInvoiceInfo
                            ' The law number is compared as an exact string, so a value such as
                            ' "012" or " 12" takes the D1/T1 path rather than the T2 path.
                            Case sendinvoiceinfo.InvoiceInfoDivision.InvoiceSO, sendinvoiceinfo.InvoiceInfoDivision.InvoicePublicExpenseSO
                                ' 12法みたいな逸脱している項目を弾く
                                If sendinvoiceinfo.GetLawNo.Equals("12") = True Then
                                    ' The T2 record is held rather than written so that it lands
                                    ' after the H4 and H7 totals. Its amounts still enter the
                                    ' public-expense accumulator immediately.
                                    kohiInvoiceInfo1 = SetPublicExpensePublicAssistanceInvoiceInfoData1(sendinvoiceinfo, _
                                                                                                        publicExpenseInvoiceInfo)
                                Else
                                    ' The test is not strict, so layoutNo 0 to 14 produce D1 records.
                                    ' The first 15 rows are detailed, and from the 16th row on
                                    ' each row writes one T1 overflow record instead.
                                    If MaxKohiDetailRow <= layoutNo Then
                                        ' 規定行数をオーバーした場合オーバーフローCSV作成
                                        outcsv.AddRecord(SetOverflowData())
                                        ' 合計行データを退避
                                        SetSumInvoiceInfo(sendinvoiceinfo, publicExpenseInvoiceInfo)
                                    Else
                                        ' 請求情報に関連するデータを設定する
                                        outcsv.AddRecord(SetPublicExpenseInvoiceInfoData(layoutNo, _
                                                                                         sendinvoiceinfo, _
                                                                                         publicExpenseInvoiceInfo, _
                                                                                         sendInvoice.GetClaimYear))
                                    End If
                                    ' SetPublicExpenseInvoiceInfoData receives layoutNo before
                                    ' this increment, so the first D1 row is given index 0.
                                    layoutNo += 1
                                    Exit Select
                                End If
                            ' The T3 record is written at once and does not advance layoutNo, so
                            ' it never counts toward the detail-row limit.
                            Case sendinvoiceinfo.InvoiceInfoDivision.InvoiceSevenSO
                                outcsv.AddRecord(SetPublicExpensePublicAssistanceInvoiceInfoData2(sendinvoiceinfo, publicExpenseInvoiceInfo))
                        End Select
                End Select
            Next
            ' Called without a second argument, so sumInvoice is Nothing and the totals are not
            ' added into themselves. An H4 record is written even when no insurance entry matched,
            ' taken from the freshly constructed InvoiceInfo.
            outcsv.AddRecord(SetSumInsuranceInvoiceInfoData(insuranceInvoiceInfo))

            ' 合計行データを設定する
            outcsv.AddRecord(SetPublicExpenseInvoiceInfoSumData(publicExpenseInvoiceInfo))

            ' 公費(生活保護/障害者自立支援)
            outcsv.AddRecord(kohiInvoiceInfo1)


            outcsv.Write()

        End Sub

        ''' <summary>
        ''' ヘッダ行データを取得/設定する
        ''' </summary>
        ''' <param name="sendInvoice">送信データ</param>
        ''' <returns>配列</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal sendInvoice As ISenderInvoiceInfo) As ArrayList
            ' H1 record of three fields: the tag, the office number from the claim year, and the
            ' service month converted by StringConverter.ToServiceSubjectYears.
            Dim array As New ArrayList
            array.Add("H1")
            array.Add(sendInvoice.GetClaimYear.GetOfficeNo)
            array.Add(StringConverter.ToServiceSubjectYears(sendInvoice.GetClaimYear.GetServiceMonth))
            Return array
        End Function

        ''' <summary>
        ''' 請求情報(保険)レイアウトへの設定処理(サービス)
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetInsuranceInvoiceInfoData1(ByVal invoice As InvoiceInfo, _
                                    Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            ' A Nothing invoice returns Nothing before any summing, so the accumulator is
            ' untouched and CreateCsv passes Nothing on to AddRecord.
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' H2 record of twelve fields: the tag, six service-cost values, then five
            ' specific-entrant values, each passed through StringConverter.ToCommaEditZeroToSpace.
            Dim array As New ArrayList
            array.Add("H2")
            '●サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            '●サービス費用額単位数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            '●サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 社保
            '●請求額(社会保険合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            ' 公費
            '●請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            '●利用者負担額(保険) 
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            '◆特定入所者介護サービス費用額
            '○特定入所者サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            '○特定入所者サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            '○特定入所者サービス費用額利用者負担額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            ' 公費
            '○特定入所者サービス費用額請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            '○特定入所者サービス費用額請求額(社保合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))

            ' Summing runs after the row is built and only when sumInvoice is not Nothing, so
            ' leaving out the optional argument yields the row without touching any total.
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return array

        End Function

        ''' <summary>
        ''' 請求情報(保険)レイアウトへの設定処理(認定調査)
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <param name="sumInvoice">合計行格納用</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetInsuranceInvoiceInfoData2(ByVal invoice As InvoiceInfo, _
                                        Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' Same twelve fields in the same order as the H2 layout, with only the tag differing.
            ' A column change made to one layout leaves the two out of step unless it is made in
            ' both.
            Dim array As New ArrayList
            array.Add("H3")
            '●サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            '●サービス費用額単位数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            '●サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 社保
            '●請求額(社会保険合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            ' 公費
            '●請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            '●利用者負担額(保険)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            '◆特定入所者介護サービス費用額
            '○特定入所者サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            '●特定入所者サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            '●特定入所者サービス費用額利用者負担額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            ' 公費
            '●特定入所者サービス費用額請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            '●特定入所者サービス費用額請求額(社保合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))

            SetSumInvoiceInfo(invoice, sumInvoice)

            Return array

        End Function

        ''' <summary>
        ''' 請求情報(公費・生活保護・障害者自立支援法)レイアウトへの設定処理(サービス)
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpensePublicAssistanceInvoiceInfoData1(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList
            ' Returns Nothing without summing when invoice is Nothing. The caller stores that
            ' result as the held T2 record.
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' T2 record of eight fields: the tag, four service-cost values and three
            ' specific-entrant values. Insurance-claimed and user-burden amounts are left out of
            ' the row, but SetSumInvoiceInfo still adds them to the accumulator.
            Dim array As New ArrayList
            array.Add("T2")
            '●サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            '●サービス費用額単位数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            '●サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 公費
            '●請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            '◆特定入所者介護サービス費用額
            '○特定入所者サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            '○特定入所者サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            ' 公費
            '○特定入所者サービス費用額請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

            SetSumInvoiceInfo(invoice, sumInvoice)

            Return array

        End Function

        ''' <summary>
        ''' 請求情報(公費・生活保護・障害者自立支援法)レイアウトへの設定処理(認定調査)
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpensePublicAssistanceInvoiceInfoData2(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' T3 record with the same eight fields, in the same order, as T2.
            Dim array As New ArrayList
            array.Add("T3")
            '●サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            '●サービス費用額単位数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            '●サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 公費
            '●請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            '◆特定入所者介護サービス費用額
            '○特定入所者サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            '○特定入所者サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            '○特定入所者サービス費用額請求額(公費合計)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

            SetSumInvoiceInfo(invoice, sumInvoice)

            Return array

        End Function

        ''' <summary>
        ''' 合計行請求情報(保険)レイアウトへの設定処理
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetSumInsuranceInvoiceInfoData(ByVal invoice As InvoiceInfo, _
                            Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' H4 total record carrying the same eleven values as H2, read from the insurance
            ' accumulator built during the loop.
            Dim array As New ArrayList
            array.Add("H4")
            '●サービス費用額回数・合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            '●サービス費用額単位数機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            '●サービス費用額合計金額機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 保険
            '●請求額(社会保険)機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            ' 公費 
            '●請求額(公費)機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            '●利用者負担額(保険)機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            '◆特定入所者介護サービス費用額
            '○特定入所者サービス費用額回数・機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            '○特定入所者サービス費用額金額機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            '○特定入所者サービス費用額利用者負担額機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            ' 公費
            '○特定入所者サービス費用額請求額(公費)機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            ' 保験
            '○特定入所者サービス費用額請求額(保険)機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))

            ' CreateCsv leaves sumInvoice out, so this call adds nothing anywhere.
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return array

        End Function

        ''' <summary>
        ''' 合計行請求情報(公費)レイアウトへの設定処理
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpenseInvoiceInfoSumData(ByVal invoice As InvoiceInfo) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' H7 record of three fields: the tag and the two public-expense claimed totals. The
            ' other sums gathered in the accumulator are not written.
            Dim array As New ArrayList
            array.Add("H7")
            '公費(生活保護/障害者自立支援法)
            '公費・機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            '特定入所者
            '○特定入所者サービス費用額請求額(公費)機関合計
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            Return array
        End Function

        ''' <summary>
        ''' 請求情報(公費)レイアウトへの設定処理
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpenseInvoiceInfoData(ByVal icount As Integer, ByVal invoice As InvoiceInfo, _
                                ByRef sumInvoice As InvoiceInfo, Optional ByVal claimYear As ClaimYear = Nothing) As ArrayList
            ' Returns Nothing without summing when invoice is Nothing.
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' With claimYear, the record has ten fields: tag, law number, four service-cost
            ' values, the fee name and three specific-entrant columns. Without claimYear it stops
            ' at six.
            Dim array As New ArrayList
            ' The D1 column count varies. Without claimYear the record ends after the claimed
            ' amount, and the name column is blank when the master lacks the law number.
            array.Add("D1")
            '将来的に公費項目が増えるかもしれない。
            array.Add(invoice.GetLawNo)
            '●サービス費用額回数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            '●サービス費用額単位数
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            '●サービス費用額金額
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 公費
            '●請求額(公費)
            array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))

            ' 公費名称を取得する
            If Not claimYear Is Nothing Then
                ' Looks up the master by law number and service month. When Nothing comes back,
                ' the name column is written blank so the following values keep their place.
                Dim publicExpense As PublicExpense = GetPublicExpense(invoice.GetLawNo, claimYear)
                If Not publicExpense Is Nothing Then
                    array.Add(publicExpense.GetName)
                Else
                    array.Add(String.Empty)
                End If

                ' 特定入所者の公費
                ' 特定入所者が存在する場合、データが存在
                If IsSpecificEntrance(invoice.GetLawNo, claimYear) = False Then
                    ' Reached when the master record is missing, has no service flagged
                    ' specific-entrant, or the lookup raised BusinessException. These three fixed
                    ' placeholder strings fill the specific-entrant columns, so the record still
                    ' has ten fields.
                    array.Add("　――――　")
                    array.Add("　―――――――――　")
                    array.Add("　――――――――――　")
                Else
                    '特定入所者の公費
                    '●特定入所者サービス費用額回数
                    array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
                    '●特定入所者サービス費用額金額
                    array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
                    '○特定入所者サービス費用額請求額(公費)
                    array.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

                End If
            End If

            ' Summing happens for every D1 row, with or without claimYear, and includes
            ' specific-entrant amounts even when placeholders replaced them in the row.
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return array

        End Function

        ''' <summary>
        ''' オーバーフロー時にオーバーフローデータを設定する
        ''' </summary>
        ''' <returns>設定済みArrayList</returns>
        ''' <remarks></remarks>
        Public Function SetOverflowData() As ArrayList
            ' T1 overflow marker of two fields, a tag and a fixed label, carrying no amounts. The
            ' overflowed entry's amounts reach the total only through the separate
            ' SetSumInvoiceInfo call in CreateCsv.
            Dim array As New ArrayList
            array.Add("T1")
            array.Add("オーバーフロー")
            Return array
        End Function

#End Region

#Region " プライベートメソッド "

        ''' <summary>
        ''' 合計行請求情報の算出
        ''' </summary>
        ''' <param name="invoice">請求情報</param>
        ''' <remarks></remarks>
        Private Sub SetSumInvoiceInfo(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo)
            ' Passes each of the eleven amounts of invoice to the matching Add method of
            ' sumInvoice, changing that object in place. Only sumInvoice is checked for Nothing
            ' here; every caller checks invoice first.
            If Not sumInvoice Is Nothing Then
                sumInvoice.AddServiceCostCount(invoice.GetServiceCostCount)
                sumInvoice.AddServiceCostAmount(invoice.GetServiceCostAmount)
                sumInvoice.AddServiceCostCostTotal(invoice.GetServiceCostCostTotal)
                sumInvoice.AddServiceCostInsuranceAmountClaimed(invoice.GetServiceCostInsuranceAmountClaimed)
                sumInvoice.AddServiceCostPublicExpenseAmountClaimed(invoice.GetServiceCostPublicExpenseAmountClaimed)
                sumInvoice.AddServiceCostUserWeightedAmount(invoice.GetServiceCostUserWeightedAmount)
                sumInvoice.AddSpecificImprisonedPersonCount(invoice.GetSpecificImprisonedPersonCount)
                sumInvoice.AddSpecificImprisonedPersonCostTotal(invoice.GetSpecificImprisonedPersonCostTotal)
                sumInvoice.AddSpecificImprisonedPersonUserWeightedAmount(invoice.GetSpecificImprisonedPersonUserWeightedAmount)
                sumInvoice.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed)
                sumInvoice.AddSpecificImprisonedPersonInsuranceAmountClaimed(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed)
            End If
        End Sub

        ''' <summary>
        ''' Returns the master record for the law number and the claim year's service month. When
        ''' the lookup raises BusinessException it returns Nothing; any other exception reaches the
        ''' caller.
        ''' </summary>
        Private Function GetPublicExpense(ByVal lawNo As String, ByVal claimYear As ClaimYear) As PublicExpense
            Try
                Dim dataController As New SenderDataController
                Return dataController.GetPublicExpense(lawNo, claimYear.GetServiceMonth)
            Catch be As BusinessException
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Repeats the same master lookup GetPublicExpense makes for the same D1 row. It returns
        ''' True at the first service flagged specific-entrant; for example, services flagged False
        ''' then True return True on the second. It returns False for no record, no flagged service,
        ''' or BusinessException.
        ''' </summary>
        Private Function IsSpecificEntrance(ByVal lawNo As String, ByVal claimYear As ClaimYear) As Boolean
            Try
                Dim dataController As New SenderDataController
                Dim publicExpense As PublicExpense = dataController.GetPublicExpense(lawNo, claimYear.GetServiceMonth)
                If publicExpense Is Nothing Then
                    Return False
                End If
                For Each publicExpenceSve As PublicExpenseService In publicExpense.GetPublicExpenseServices
                    If publicExpenceSve.IsSpecificEntrance = True Then
                        Return True
                    End If
                Next
                Return False
            Catch be As BusinessException
                Return False
            End Try
        End Function

#End Region

    End Class

    ''' <summary>
    ''' Pass-through to master objects obtained through GetInstance. It has no fields, so every
    ''' instance behaves the same, and this file creates a new one per lookup.
    ''' </summary>
    Public Class SenderDataController
        Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
            Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice
        End Function
        Public Function GetMakingMediums() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance.GetMakingMediums
        End Function
        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal serviceMonth As String) As Business.ControlMaster.TO.IdentificationNo
            Return Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, serviceMonth)
        End Function
        ''' <summary>
        ''' yyyymm is passed straight through; in this file it always comes from
        ''' ClaimYear.GetServiceMonth.
        ''' </summary>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As Business.Master.TO.PublicExpense
            Return Business.Master.PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, yyyymm)
        End Function
    End Class

End Namespace
