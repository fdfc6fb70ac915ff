Imports Business.Reexamination.TO.ReexaminationDecisionSODefinition
Namespace Print
''' <summary>
''' Writes the notice list CSV with an H1 header before every group of 15 detail rows.
''' </summary>
Public Class ReexaminationDecisionSOReportWrite

    'コンストラクタ
    Private filePath As String
    ''' <summary>
    ''' filePath and fileName are set only by the constructor and passed unchanged to the CsvWriter
    ''' that each CreateCsv call builds, so repeated calls target the same path and name.
    ''' </summary>
    Private fileName As String

    ''' <summary>
    ''' Neither argument is checked here; both are stored as given and first used when CreateCsv
    ''' creates its writer.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' Builds the file in one pass over the detail rows. For each row it asks GetContent for a
    ''' header when one is due and asks GetReexaminationDecisionTrailers for the detail record,
    ''' adding both to a single writer. It calls Write once at the end and returns True only after
    ''' that call.
    ''' </summary>
    Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean
        Dim Record As CsvWriter

        ' The writer is created before the count check, so it exists even when there are no
        ' details; in that case no record is added and Write is not reached.
        Record = New CsvWriter(filePath, fileName)

        Dim cnt As Integer = 0

        ' With no detail rows Write is never called, and False tells the caller to skip printing.
        If splitData.GetDetailCount > 0 Then

            ' In a VB For loop the upper bound is evaluated once at loop entry, so the number of
            ' rows visited is fixed when the pass begins.
            For loopdetail As Integer = 0 To splitData.GetDetailCount - 1

                ' cnt advances with loopdetail, so an H1 goes before rows 0, 15, 30, ...; 40 rows
                ' get three headers.
                If cnt Mod 15 = 0 Then
                    ' GetContent is called again for every header rather than built once and
                    ' reused, so each H1 re-reads the same header fields and trailer row 0.
                    Record.AddRecord(GetContent(splitData))

                End If

                ' The detail record always follows any header added for the same index, so a
                ' 16-row input gives H1, fifteen D1 records, H1, then one D1.
                Record.AddRecord(GetReexaminationDecisionTrailers(loopdetail, splitData))

                cnt = cnt + 1
            Next
            ' Write is called once, after every header and detail record has been added in order.
            Record.Write()
            CreateCsv = True
        Else
            CreateCsv = False
        End If

    End Function

    ''' <summary>
    ''' row is the 0-based detail index and is passed straight to GetDetailData.
    ''' </summary>
    Public Function GetReexaminationDecisionTrailers(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList

        ' Fields are appended in a fixed order, starting with the D1 record type marker.
        Dim returnRecord As New ArrayList

        'データ区分
        returnRecord.Add("D1")

        returnRecord.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.被保険者番号)) '被保険者番号
        returnRecord.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.保険者番号)) '保険者番号
        returnRecord.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.フリガナ))
        returnRecord.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.氏名)) 'ユーザ名

        ' Only the start date goes through ToJapaneseAlphabeticalMonth; the end date is written as
        ' received.
        returnRecord.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.認定有効期間開始日), True))
        returnRecord.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.認定有効期間終了日))
        returnRecord.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.要介護状態区分等))

        ' All five amount fields, from 単位数 through 一ヶ月間の日用品費, go through ToCommaEditSpaceToSpace
        ' with the same FORMAT_ZERO_CONV_SPACE mode. The identity, name and care-level fields
        ' before them are copied exactly as read.
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.単位数), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))

        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.場所), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.施設サービス費の単位数), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.一ヶ月間の定額利用者負担額), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.一ヶ月間の日用品費), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))

        ' Every D1 ends with an empty field, giving 14 fields per detail record.
        returnRecord.Add(String.Empty)

        Return returnRecord

    End Function

    ''' <summary>
    ''' Builds one header record with 13 fields. It holds the H1 marker, the month from ToDealYM and
    ''' five header fields, with 作成日 converted by ToJapaneseDate, followed by six trailer values.
    ''' </summary>
    Public Function GetContent(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
        Dim returnRecord As New ArrayList

        'データ区分
        returnRecord.Add("H1")
        'サービス提供年月
        returnRecord.Add(Util.StringConverter.ToDealYM(splitData.GetHeaderData(Business.Reexamination.TO.ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.借方年月)))

        ' From here on the enum is named through the Imports line. It is the same
        ' ReexaminationDecisionSOHeaders enum that 借方年月 used with its fully qualified name above.
        returnRecord.Add(splitData.GetHeaderData(ReexaminationDecisionSOHeaders.履歴ID))
        returnRecord.Add(splitData.GetHeaderData(ReexaminationDecisionSOHeaders.客ID))
        returnRecord.Add(Util.DateUtil.ToJapaneseDate(splitData.GetHeaderData(ReexaminationDecisionSOHeaders.作成日)))
        returnRecord.Add(splitData.GetHeaderData(ReexaminationDecisionSOHeaders.文書番号))
        returnRecord.Add(splitData.GetHeaderData(ReexaminationDecisionSOHeaders.請求名称))

        ' Trailer values come from trailer row 0 only, and the same values repeat in every H1.
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSOTrailers.処理件数), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSOTrailers.様式番号1), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSOTrailers.様式番号2), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSOTrailers.様式番号3), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSOTrailers.様式番号4), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))
        returnRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSOTrailers.様式番号5), Util.StringConverter.editMode.FORMAT_ZERO_CONV_SPACE))


        ' The H1 has no trailing empty field, so it is one field shorter than a D1 record.
        Return returnRecord
    End Function

End Class
End Namespace
