' Turns one ReceiveData into the CSV that feeds the payment-decision breakdown layout, using four
' record kinds tagged H1, T1, T2 and T3 plus D1 for each detail row. CreateCsv drives the flow: it
' opens a CsvWriter on the path and name fixed at construction, asks the Get functions for one
' ArrayList per record, and writes once at the end. Detail rows are cut into groups of ten, and
' each group is preceded by a header record and the three trailer records. When there are no
' detail rows, a single header-and-trailer block is still written so the report has a first page.
Imports Util.StringConverter
Imports Business.Reexamination.TO
Imports Business.Reexamination.TO.PaymentBreakdownDefinition


Namespace Print
''' <summary>
''' 支払い決定(内訳)表に関するWriterです。
''' </summary>
''' <remarks></remarks>
Public Class PaymentDecisionBreakdownReportWrite
    ''' <summary>
    ''' Path and file name are set only by the constructor and read only when CreateCsv builds its
    ''' CsvWriter, so every call on one instance targets the same file.
    ''' </summary>
    Private filePath As String
    Private fileName As String


    ''' <summary>
    ''' 支払決定(内訳)用のWriterの生成
    ''' </summary>
    ''' <param name="path">ファイルの出力パス</param>
    ''' <param name="file">出力するファイル</param>
    ''' <remarks></remarks>
    Public Sub New(path As String, [file] As String)
        filePath = path
        fileName = [file]
    End Sub

    ''' <summary>
    ''' CSVを生成する
    ''' </summary>
    ''' <param name="paymentDecision">帳票出力に使うデータ群</param>
    ''' <remarks></remarks>
    Public Sub CreateCsv(paymentDecision As ReceiveData)
        ' A fresh writer is made on each call; records are only queued here and nothing is handed
        ' to Write until every record has been added.
        Dim csv As New CsvWriter(filePath, fileName)

        ' Counts emitted detail records; it starts at zero and rises in step with row, so the two
        ' always hold the same value inside the loop.
        Dim current As Integer = 0

        If paymentDecision.GetDetailCount > 0 Then
            For row As Integer = 0 To paymentDecision.GetDetailCount - 1
                ' Starts a new block before detail 0, 10, 20 and so on; for 23 details this gives
                ' three blocks and 3 × 4 + 23 = 35 records in all.
                If (current Mod 10) = 0 Then
                    csv.AddRecord(GetHead(paymentDecision))
                    ' Trailer rows are fixed: T1 always reads trailer row 0, T2 row 1 and T3 row
                    ' 2, so every block repeats the same totals rather than per-group figures.
                    csv.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
                    csv.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
                    csv.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
                End If

                ' The detail is read from data row row; each detail yields exactly one D1 record.
                csv.AddRecord(GetDetail(current, row, paymentDecision))
                current += 1
            Next
        Else
            ' Empty input still produces one header and the three trailers, keeping the file from
            ' being empty.
            csv.AddRecord(GetHead(paymentDecision))
            csv.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
            csv.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
            csv.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
        End If
        ' Only this call produces the file, so any early exit before it leaves nothing written.
        csv.Write()
    End Sub

    ''' <summary>
    ''' CSV書き込み用のヘッダーデータを取得する
    ''' </summary>
    ''' <param name="breakdownHeader">Headerデータ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHead(ByVal breakdownHeader As ReceiveData) As ArrayList
        ' Builds the six-column H1 record: the tag, three raw header values, and the examination
        ' month and notice date converted to Japanese-style text.
        Dim result As New ArrayList
        result.Add("H1")
        result.Add(breakdownHeader.GetHeaderData(PaymentBreakdownHeaders.PaymentDecisionNo))
        result.Add(breakdownHeader.GetHeaderData(PaymentBreakdownHeaders.ClaimPaymentType))
        ' 審査対象年月
        result.Add(ToExaminationYM(breakdownHeader.GetHeaderData(PaymentBreakdownHeaders.MediaCreatYm)))
        ' 支払い決定通知日
        result.Add(Util.DateUtil.ToJapaneseDate(breakdownHeader.GetHeaderData(PaymentBreakdownHeaders.PaymentDecisionFrom)))
        ' Kept last so the column order matches the layout that reads this CSV.
        result.Add(breakdownHeader.GetHeaderData(PaymentBreakdownHeaders.OwnerNo))
        Return result
    End Function

    ''' <summary>
    ''' CSV書き込み用の詳細データを１レコード分取得する
    ''' </summary>
    ''' <param name="activeCnt">有効なCSV行カウント</param>
    ''' <param name="row">データテーブルの行インデックス</param>
    ''' <returns>１レコード分のデータを配列にして返す</returns>
    ''' <remarks></remarks>
    Public Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, ByVal breakdownDetails As ReceiveData) As ArrayList
        ' Builds a 13-column D1 record from data row row: the tag, a raw value, a converted month,
        ' then ten numeric fields.
        Dim result As New ArrayList
        result.Add("D1")
        result.Add(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.PayBackFusho))
        ' The month is passed through the date utility with its flag set to True, matching how the
        ' layout expects restored months.
        result.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.RestoreYm), True))
        ' Every numeric column in this record goes through the same ToCommaEditSpaceToSpace call
        ' in ReceiptKey mode, so all amounts share one format.
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.BenefitPointM), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.BenefitPointS), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.BenefitPointF), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.BenefitPointU), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.BenefitPointK), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.BenefitPointSS), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.ServicePayLimit), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.PayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.PublicPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownDetails.PaymentAmount), editMode.ReceiptKey))

        Return result
    End Function


    ''' <summary>
    ''' CSV書き込み用の詳細データを１レコード分取得する
    ''' </summary>
    ''' <param name="row">データテーブルの行インデックス</param>
    ''' <returns>１レコード分のデータを配列にして返す</returns>
    ''' <remarks></remarks>
    Public Function GetPaymentBreakdownTrailers1(ByVal row As Integer, breakdownTrailerRecord1 As ReceiveData) As ArrayList
        ' Builds a ten-column T1 record, the tag plus nine counts read from trailer row row; this
        ' one is public, while T2 and T3 are private and reached only through CreateCsv.
        Dim result As New ArrayList

        result.Add("T1")
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.FirstPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.MiddlePayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.FinalPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.FirstKasanPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.MiddleKasanPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.FinalKasanPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.NyugaiPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.DentalPayCount), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownTrailers1.RokinSelfPayCount), editMode.ReceiptKey))

        Return result
    End Function

    ''' <summary>
    ''' CSV書き込み用の詳細データを１レコード分取得する
    ''' </summary>
    ''' <param name="row">データテーブルの行インデックス</param>
    ''' <returns>１レコード分のデータを配列にして返す</returns>
    ''' <remarks></remarks>
    Private Function GetPaymentBreakdownTrailers2(ByVal row As Integer, ByVal breakdownTrailerRecord2 As ReceiveData) As ArrayList
        ' Builds a ten-column T2 record from trailer row row; reserve columns are written like the
        ' rest so positions stay fixed for the layout.
        Dim result As New ArrayList

        result.Add("T2")
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.BodyTypePark), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.IyrPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.HomonIryouPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.HomonKangoPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.Reserve1), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.Reserve2), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.DokyoiryouServicePay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.Reserve3), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownTrailers2.YakuzaiPay), editMode.ReceiptKey))

        Return result
    End Function

    ''' <summary>
    ''' CSV書き込み用の詳細データを１レコード分取得する
    ''' </summary>
    ''' <param name="row">データテーブルの行インデックス</param>
    ''' <returns>１レコード分のデータを配列にして返す</returns>
    ''' <remarks></remarks>
    Private Function GetPaymentBreakdownTrailers3(ByVal row As Integer, ByVal breakdownTrailerRecord3 As ReceiveData) As ArrayList
        ' Builds a ten-column T3 record from trailer row row, including its three reserve columns,
        ' with every value formatted like the other amounts.
        Dim result As New ArrayList

        result.Add("T3")
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.GairaiKanriryoPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.GairaiRiyoTenPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.HomonKangoPay), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.Reserve1), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.TuisekiGaku), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.KokuhoTsusan), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.SoneichiTate), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.Reserve2), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownTrailers3.Reserve3), editMode.ReceiptKey))

        Return result
    End Function



End Class
End Namespace
