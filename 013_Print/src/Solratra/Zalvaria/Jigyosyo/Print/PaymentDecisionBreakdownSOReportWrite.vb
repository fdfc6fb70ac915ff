' Turns a received payment decision breakdown for visiting nursing care costs into a CSV for
' report printing. CreateCsv is the entry point: it buffers records in a CsvWriter bound to the
' path and file name given to the constructor. It asks GetHead, GetDetail and the three trailer
' builders for one ArrayList per record, then writes the file once at the end. Each record starts
' with a fixed tag (H1, D1, T1, T2, T3) marking its kind within the file. The other fields come
' from the ReceiveData accessors, with amounts and dates reformatted through StringConverter and
' DateUtil.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.PaymentBreakdownSODefinition
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 支払決定内訳書(訪問看護療養費)作成クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PaymentDecisionBreakdownSOReportWrite

        ''' <summary>帳票ファイルパス</summary>
        Private filePath As String
        ''' <summary>帳票ファイル名称</summary>
        Private fileName As String

        ''' <summary>
        ''' 支払決定内訳書(訪問看護療養費)作成クラス
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' CSV作成
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal paymentDecision As ReceiveData)
            ' CSV作成した明細数 
            Dim activeCount As Integer = 0

            ' Records only accumulate in the writer, and nothing reaches the file until Write is
            ' called after both branches.
            Dim csvWriter As New CsvWriter(filePath, fileName)

            ' 明細が存在する場合
            If paymentDecision.GetDetailCount > 0 Then
                For i As Integer = 0 To paymentDecision.GetDetailCount - 1
                    ' ヘッダー、トレイラーは明細10件ごとに出力する
                    If activeCount Mod 10 = 0 Then
                        csvWriter.AddRecord(GetHead(paymentDecision))
                        csvWriter.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
                        csvWriter.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
                        csvWriter.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
                    End If
                    ' 明細
                    csvWriter.AddRecord(GetDetail(activeCount, i, paymentDecision))
                    ' activeCount rises together with i, so it always equals the current detail
                    ' index and is what drives the ten-detail grouping.
                    activeCount += 1
                Next i

            Else
                ' 明細が存在しない場合（件数０件)
                ' ヘッダー
                csvWriter.AddRecord(GetHead(paymentDecision))
                ' トレイラー
                csvWriter.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
                ' With no details, the file still gets exactly one header and all three trailers,
                ' so it never ends up without records.
                csvWriter.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
                csvWriter.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
            End If
            ' Write runs on both paths, only after every record has been added.
            csvWriter.Write()
        End Sub

        ''' <summary>
        ''' 帳票ファイル内訳書(訪問看護療養費)ヘッダー取得
        ''' </summary>
        ''' <param name="breakdownHeader">受領データ</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal breakdownHeader As ReceiveData) As ArrayList
            ' The header has six columns: the H1 tag, the office number and name as received, the
            ' examination year and month through ToExaminationYM, the creation date as a Japanese
            ' date, and the insurer name.
            Dim head As New ArrayList

            head.Add("H1")
            head.Add(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ibEntityCode)) '請求事業所番号
            head.Add(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ibOfficeName)) '請求事業所名
            head.Add(StringConverter.ToExaminationYM(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ibClaimMonth))) '審査年月 
            head.Add(DateUtil.ToJapaneseDate(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ibCreateDate))) '作成日
            head.Add(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ibInsurerName)) '保険者名
            Return head
        End Function

        ''' <summary>
        ''' 帳票ファイル内訳書(訪問看護療養費)作成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, _
                                  ByVal breakdownDetails As ReceiveData) As ArrayList
            ' row picks which detail record is read. The record has nine columns: the D1 tag, the
            ' receipt number as received, and the conduct year-month in Japanese alphabetical
            ' form. Next comes the receipt count, left unedited. The last five are amounts (cost,
            ' claimed, copay, self-pay, payment), each passed through ToCommaEditSpaceToSpace in
            ' DelYenMark mode.
            Dim detail As New ArrayList

            detail.Add("D1")
            detail.Add(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibReceiptNo)) ' レセプト番号
            detail.Add(DateUtil.ToJapaneseAlphabeticalMonth(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibConductYear))) ' 行為年月
            detail.Add(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibReceiptTotalCount)) ' レセプト件数
            detail.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibCostTotal), StringConverter.editMode.DelYenMark)) ' 費用額
            detail.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibTranceCost), StringConverter.editMode.DelYenMark)) ' 請求額 
            detail.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibCopayTotal), StringConverter.editMode.DelYenMark)) ' 負担額
            detail.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibSelfPayTotal), StringConverter.editMode.DelYenMark)) ' 自己負担額
            detail.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ibPaymentTotal), StringConverter.editMode.DelYenMark)) ' 支払額

            Return detail
        End Function

        ''' <summary>
        ''' 帳票ファイル内訳書(訪問看護療養費)トレイラー取得
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPaymentBreakdownTrailers1(ByVal row As Integer, ByVal breakdownTrailerRecord1 As ReceiveData) As ArrayList
            ' row selects the trailer record, and CreateCsv passes 0 for this first trailer. After
            ' the T1 tag come five previous-month processed totals in the order receipt count,
            ' claimed, copay, self-pay, payment. All five are comma-edited in DelYenMark mode, the
            ' count included.
            Dim trailers1 As New ArrayList

            trailers1.Add("T1")
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.ibLastMonthReceipt), StringConverter.editMode.DelYenMark)) ' 前月処理済レセプト件数
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.ibLastMonthMedical), StringConverter.editMode.DelYenMark)) ' 前月処理済請求額 
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.ibLastMonthCopay), StringConverter.editMode.DelYenMark)) ' 前月処理済負担額 
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.ibLastMonthSelfPay), StringConverter.editMode.DelYenMark)) ' 前月処理済自己負担額 
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.ibLastMonthPayment), StringConverter.editMode.DelYenMark)) ' 前月処理済支払額
            Return trailers1
        End Function

        ''' <summary>
        ''' 帳票ファイル内訳書(訪問看護療養費)トレイラー取得(２行目)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetPaymentBreakdownTrailers2(ByVal row As Integer, ByVal breakdownTrailerRecord2 As ReceiveData) As ArrayList
            ' This trailer has the same shape and column order as the first, tagged T2 and holding
            ' this month's target totals. CreateCsv passes row 1 for it. Unlike the header, detail
            ' and first trailer builders, it is Private.
            Dim trailers2 As New ArrayList

            trailers2.Add("T2")
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.ibTargetReceipt), StringConverter.editMode.DelYenMark)) ' 今月対象レセプト件数
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.ibTargetMedical), StringConverter.editMode.DelYenMark)) ' 今月対象請求額 
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.ibTargetCopay), StringConverter.editMode.DelYenMark)) ' 今月対象負担額 
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.ibTargetSelfPay), StringConverter.editMode.DelYenMark)) ' 今月対象自己負担額 
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.ibTargetPayment), StringConverter.editMode.DelYenMark)) ' 今月対象支払額 
            Return trailers2
        End Function

        ''' <summary>
        ''' 帳票ファイル内訳書(訪問看護療養費)トレイラー取得(３行目)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetPaymentBreakdownTrailers3(ByVal row As Integer, ByVal breakdownTrailerRecord3 As ReceiveData) As ArrayList
            ' Tagged T3, this trailer holds the totals scheduled for the next processing in the
            ' same column order as the other two trailers, and CreateCsv passes row 2 for it.
            Dim trailers3 As New ArrayList

            trailers3.Add("T3")
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.ibNextReceipt), StringConverter.editMode.DelYenMark)) ' 次回処理予定レセプト件数
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.ibNextMedical), StringConverter.editMode.DelYenMark)) ' 次回処理予定請求額 
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.ibNextCopay), StringConverter.editMode.DelYenMark)) ' 次回処理予定負担額 
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.ibNextSelfPay), StringConverter.editMode.DelYenMark)) ' 次回処理予定自己負担額 
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.ibNextPayment), StringConverter.editMode.DelYenMark)) ' 次回処理予定支払額
            Return trailers3

        End Function

    End Class
End Namespace
