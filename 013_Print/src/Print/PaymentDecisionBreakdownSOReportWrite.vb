' Turns a ReceiveData into the records of the PaymentDecisionBreakdownSO CSV, keyed by the
' PaymentBreakdownSODefinition enumerations. CreateCsv groups detail rows in blocks of 10. Each
' block starts with an H1 record from GetHead and T1, T2 and T3 records built from trailer rows 0,
' 1 and 2, followed by a D1 record per row from GetDetail. With no details, one header and the
' three trailers are still added, so Write is always reached with at least four records.
Imports Business.Reexamination.TO.PaymentBreakdownSODefinition
Imports Util
Imports Business.Reexamination.TO


Namespace Print

    Public Class PaymentDecisionBreakdownSOReportWrite

#Region "フィールド"

        ''' <summary>パス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' The folder and file name are only stored; each CreateCsv call creates its own CsvWriter
        ''' with them.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

#End Region

#Region "CSV作成処理"

#Region "実行"

        ''' <summary>
        ''' The ReceiveData must carry at least three trailer rows, since every header block reads
        ''' rows 0, 1 and 2 whether or not details exist.
        ''' </summary>
        Public Sub CreateCsv(ByVal paymentDecision As ReceiveData)
            Dim csv As New CsvWriter(filePath, fileName)
            ' detailcnt rises by one per detail in step with i and drives the block test.
            Dim detailcnt As Integer
            detailcnt = 0
            If paymentDecision.GetDetailCount > 0 Then

                For i As Integer = 0 To paymentDecision.GetDetailCount - 1
                    ' A block starts at details 0, 10, 20 and so on. 25 details give 3 blocks of
                    ' four records each plus 25 D1 records, 37 records in all.
                    If (detailcnt Mod 10) = 0 Then

                        csv.AddRecord(GetHead(paymentDecision))
                        ' Trailer rows are fixed by position: row 0 feeds T1, row 1 feeds T2 and
                        ' row 2 feeds T3. The same totals are repeated in every block.
                        csv.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
                        csv.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
                        csv.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))

                    End If
                    ' GetDetail reads the row given by i; detailcnt is passed along as its first
                    ' argument.
                    csv.AddRecord(GetDetail(detailcnt, i, paymentDecision))
                    detailcnt += 1

                Next i
            Else
                ' 内訳情報が無い場合のみ、ヘッダーとフッタを印刷する。
                csv.AddRecord(GetHead(paymentDecision))
                ' With no details, these four records are the whole output, a single totals-only
                ' block.
                csv.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
                csv.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
                csv.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
            End If

            ' Both branches reach this single Write after all their records are added.
            csv.Write()
        End Sub

#End Region

#Region "ヘッダー"

        ''' <summary>
        ''' Builds the 6-field H1 record: tag, office number and name, examination month through
        ''' ToExaminationYM, print date through ToJapaneseDate, and examination kind.
        ''' </summary>
        Public Function GetHead(ByVal breakdownHeader As ReceiveData) As ArrayList

            Dim head As New ArrayList
            head.Add("H1")
            head.Add(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.OfficeNo))                 '事業所番号
            head.Add(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.OfficeName))               '事業所名称
            head.Add(StringConverter.ToExaminationYM(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ExaminationYM)))                 '審査年月
            head.Add(DateUtil.ToJapaneseDate(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.PrintDate)))                     '発行日付
            head.Add(breakdownHeader.GetHeaderData(PaymentBreakdownSOHeaders.ExaminationKind))          '審査区分

            Return head
        End Function

#End Region

#Region "明細"

        ''' <summary>
        ''' 明細のfunction
        ''' </summary>
        ''' <param name="activeCnt">数</param>
        ''' <param name="row">数</param>
        ''' <param name="breakdownDetails">明細レコード値</param>
        Public Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, ByVal breakdownDetails As ReceiveData) As ArrayList

            ' Builds the 9-field D1 record: tag, serial number, apply date via
            ' ToJapaneseAlphabeticalMonth, and the new/change flag. Then come two counts, total
            ' units, cost and the area-adjusted cost, all five through ToCommaEditSpaceToSpace in
            ' PlusToSpace mode.
            Dim breakdown As New ArrayList
            breakdown.Add("D1")
            breakdown.Add(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.APNo))               '連番
            breakdown.Add(DateUtil.ToJapaneseAlphabeticalMonth(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ApplyYMD), True))           '適用年月日
            breakdown.Add(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.NewFix))                 '新規変更区分
            breakdown.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.TakingCareCount), StringConverter.editMode.PlusToSpace))           '要介護（支援）認定者数
            breakdown.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.KeepminCount), StringConverter.editMode.PlusToSpace))          '経過的要介護認定者数
            breakdown.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.TotalUnitCost), StringConverter.editMode.PlusToSpace))             '総単位数
            breakdown.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.FixedCost), StringConverter.editMode.PlusToSpace))            '費用額
            breakdown.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, PaymentBreakdownSODetails.ComCost), StringConverter.editMode.PlusToSpace))               '地域差対応後の費用額

            Return breakdown
        End Function

#End Region

#Region "フッター"

        ''' <summary>
        ''' Builds a 6-field T1 record from the trailer row given by the caller, which is 0 in
        ''' CreateCsv. Its five totals are the count, units, cost, and the nominal and real
        ''' area-adjusted costs.
        ''' </summary>
        Public Function GetPaymentBreakdownTrailers1(ByVal row As Integer, ByVal breakdownTrailerRecord1 As ReceiveData) As ArrayList
            Dim trailers1 As New ArrayList
            trailers1.Add("T1")
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.total1Count), StringConverter.editMode.PlusToSpace))          '合計の件数
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.total1Uint), StringConverter.editMode.PlusToSpace))           '合計の総単位数
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.total1FixedCost), StringConverter.editMode.PlusToSpace))             '合計の費用額
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.total1NominalFee), StringConverter.editMode.PlusToSpace))           '名目地域差対応後の費用額
            trailers1.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, PaymentBreakdownSOTrailers1.total1RealFee), StringConverter.editMode.PlusToSpace))          '実質地域差対応後の費用額

            Return trailers1
        End Function

        ''' <summary>
        ''' Same layout as T1 under the tag T2. CreateCsv reads it from trailer row 1, using the
        ''' PaymentBreakdownSOTrailers2 keys.
        ''' </summary>
        Private Function GetPaymentBreakdownTrailers2(ByVal row As Integer, ByVal breakdownTrailerRecord2 As ReceiveData) As ArrayList
            '変更前情報
            Dim trailers2 As New ArrayList
            trailers2.Add("T2")
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.total2Count), StringConverter.editMode.PlusToSpace))          '変更前合計の件数
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.total2Uint), StringConverter.editMode.PlusToSpace))           '変更前合計の総単位数
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.total2FixedCost), StringConverter.editMode.PlusToSpace))             '変更前合計の費用額
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.total2NominalFee), StringConverter.editMode.PlusToSpace))           '変更前名目地域差対応後の費用額
            trailers2.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, PaymentBreakdownSOTrailers2.total2RealFee), StringConverter.editMode.PlusToSpace))          '変更前実質地域差対応後の費用額

            Return trailers2
        End Function

        ''' <summary>
        ''' Same layout again under tag T3. CreateCsv reads it from trailer row 2 with the
        ''' PaymentBreakdownSOTrailers3 keys.
        ''' </summary>
        Private Function GetPaymentBreakdownTrailers3(ByVal row As Integer, ByVal breakdownTrailerRecord3 As ReceiveData) As ArrayList

            Dim trailers3 As New ArrayList
            trailers3.Add("T3")
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.total3Count), StringConverter.editMode.PlusToSpace))          '今回変更合計の件数
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.total3Uint), StringConverter.editMode.PlusToSpace))           '今回変更合計の総単位数
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.total3FixedCost), StringConverter.editMode.PlusToSpace))             '今回変更合計の費用額
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.total3NominalFee), StringConverter.editMode.PlusToSpace))           '今回変更名目地域差対応後の費用額
            trailers3.Add(StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, PaymentBreakdownSOTrailers3.total3RealFee), StringConverter.editMode.PlusToSpace))          '今回変更実質地域差対応後の費用額

            Return trailers3
        End Function

#End Region

#End Region

    End Class

End Namespace
