' Builds the one-record CSV behind the payment decision notification. CreateCsv opens a CsvWriter
' on the constructor's path and file name, adds the single H1 record from GetHead and writes it.
' GetHead reads header fields from ReceiveData, always emitting the same thirteen leading columns.
' It then appends a tail whose length and formatting depend on the identification number. The
' print class passes the same number to choose the layout, so the column set and the layout always
' go together.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.PaymentNotificationDefinition
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 支払決定連絡票作成クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class PaymentDecisionNotificationReportWrite

        ''' <summary>帳票ファイルパス</summary>
        Private filePath As String
        ''' <summary>帳票ファイル名称</summary>
        Private fileName As String

        ''' <summary>
        ''' 支払決定連絡票作成クラス
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' CSV作成
        ''' </summary>
        ''' <param name="details">受領データ</param>
        ''' <param name="identificationNo">識別番号</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal details As ReceiveData, ByVal identificationNo As String)
            Dim csvWriter As CsvWriter

            ' No detail or trailer records are written; the whole notification is carried by this
            ' one header record.
            csvWriter = New CsvWriter(filePath, fileName)
            ' ヘッダー
            csvWriter.AddRecord(GetHead(details, identificationNo))
            csvWriter.Write()
        End Sub

        ''' <summary>
        ''' 帳票ファイル支払決定連絡票ヘッダー取得
        ''' </summary>
        ''' <param name="details">受領データ</param>
        ''' <param name="identificationNo">識別番号</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal details As ReceiveData, ByVal identificationNo As String) As ArrayList
            Dim head As New ArrayList

            head.Add("H1")
            ' The claim month is converted by ToExaminationYM and joined to fixed Japanese text,
            ' so this column holds sentence text rather than a bare year and month.
            head.Add(StringConverter.ToExaminationYM(details.GetHeaderData(PaymentNotificationHeaders.ibClaimMonth)) & "として下記金額を支払決定し")
            ' Bank and branch codes share one column joined by a hyphen, so bank "0001" with
            ' branch "234" becomes "0001-234".
            head.Add(String.Format("{0}-{1}", details.GetHeaderData(PaymentNotificationHeaders.ibBankCode), details.GetHeaderData(PaymentNotificationHeaders.ibBranchCode)))
            ' Items 07 to 10 go out exactly as received, while items 11 to 16 below are all
            ' comma-edited in DelYenMark mode.
            head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem07))
            head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem08))
            head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem09))
            head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem10))
            head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem11), StringConverter.editMode.DelYenMark))
            head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem12), StringConverter.editMode.DelYenMark))
            head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem13), StringConverter.editMode.DelYenMark))
            head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem14), StringConverter.editMode.DelYenMark))
            head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem15), StringConverter.editMode.DelYenMark))
            head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem16), StringConverter.editMode.DelYenMark))

            ' The common part ends with thirteen columns: tag, claim month text, bank-branch, and
            ' items 07 to 16. For this number the tail adds five more: item 17 comma-edited, items
            ' 18 and 19 as received, item 20 as a Japanese date, and item 21, giving 18 columns.
            If "7511".Equals(identificationNo) Then
                head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem17), StringConverter.editMode.DelYenMark))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem18))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem19))
                head.Add(DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.ibItem20)))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem21))
            ElseIf "7512".Equals(identificationNo) Then
                ' Six more columns make 19 in all: items 17 and 18 comma-edited, items 19 and 20
                ' as received, item 21 as a Japanese date, and item 22.
                head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem17), StringConverter.editMode.DelYenMark))
                head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem18), StringConverter.editMode.DelYenMark))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem19))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem20))
                head.Add(DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.ibItem21)))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem22))
            ElseIf "7513".Equals(identificationNo) Then
                ' Seven more columns make 20 in all: items 17 to 19 comma-edited, items 20 and 21
                ' as received, item 22 as a Japanese date, and item 23. From one variant to the
                ' next, one more amount is edited and the date moves one item later.
                head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem17), StringConverter.editMode.DelYenMark))
                head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem18), StringConverter.editMode.DelYenMark))
                head.Add(StringConverter.ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ibItem19), StringConverter.editMode.DelYenMark))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem20))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem21))
                head.Add(DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.ibItem22)))
                head.Add(details.GetHeaderData(PaymentNotificationHeaders.ibItem23))
            End If

            ' Any other identification number leaves the record at the thirteen common columns.
            Return head
        End Function

    End Class
End Namespace
