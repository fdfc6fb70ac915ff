' Builds the CSV data for a re-examination result report and, for the SO variant, prints it. Each
' writer keeps a folder and file name from its constructor. CreateCsv then walks the detail rows
' of a ReceiveData, adding an "H1" header record before every twelfth detail and a "D1" record for
' each detail, and writes the file at the end. The SO print class runs its writer first and then
' hands the same CSV path, with an XML layout, to the inherited DoReportPrint. The SO writer emits
' fewer columns than the general writer and returns a Boolean from CreateCsv.
Imports System.IO
Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print
    ''' <summary>
    ''' 再審査結ﾚﾎﾟｰﾄ情報出力ｸﾗｽ
    ''' </summary>
    Public Class ExaminationDecisionReportWrite
        ''' <summary>
        ''' Folder and file name are set once by the constructor and handed unchanged to CsvWriter
        ''' on each CreateCsv call, so repeated calls target the same file.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub


        ''' <summary>
        ''' Produces one file per call, paged by repeating the header. Example with 25 details:
        ''' headers go in before details 0, 12 and 24, giving 3 H1 plus 25 D1 = 28 records. Every
        ''' repeated header is built from trailer row 0, so each page carries the same totals. With
        ''' no details, a single header record is still written so the report has a totals page.
        ''' </summary>
        Public Sub CreateCsv(ByVal examinationDecision As ReceiveData)
            Dim csv As New CsvWriter(filePath, fileName)
            ' detailsCount rises in step with k, so the Mod 12 test is the same as testing k. It
            ' starts at 0 so that the first detail always gets a header.
            Dim detailsCount As Integer = 0

            If examinationDecision.GetDetailCount > 0 Then
                'CSVレコード追加
                '１２レコードごとに改ページ入れ
                For k As Integer = 0 To examinationDecision.GetDetailCount - 1
                    ' True for k = 0, 12, 24 and so on; the header is added before that detail so
                    ' it opens the group.
                    If detailsCount Mod 12 = 0 Then
                        csv.AddRecord(GetHead(0, examinationDecision))
                    End If
                    csv.AddRecord(GetDetail(k, examinationDecision))
                    detailsCount = detailsCount + 1
                Next
            Else
                ' Empty case: without this line the file would hold no records at all.
                csv.AddRecord(GetHead(0, examinationDecision))
            End If
            ' Records are only queued through AddRecord; Write is called once, after every header
            ' and detail record has been added.
            csv.Write()
        End Sub


        ''' <summary>
        ''' Returns one H1 record as a flat list whose item order is the column order. That is 6
        ''' header columns (the record type plus five values from GetHeaderData, which takes no row)
        ''' and then 20 trailer columns read with the given row. All trailer counts and points go
        ''' through ToCommaEditSpaceToSpace with editMode.NO, so they are formatted the same way as
        ''' the detail values.
        ''' </summary>
        Public Function GetHead(ByVal row As Integer, ByVal DecisionHeader As ReceiveData) As ArrayList
            Dim c As New ArrayList
            c.Add("H1") ''ﾚｺｰﾄﾞ種別
            c.Add(DecisionHeader.GetHeaderData(ExaminationDecisionDefinition.ExaminationDecisionHeaders.outPutdate)) ''提出年月日
            c.Add(DecisionHeader.GetHeaderData(ExaminationDecisionDefinition.ExaminationDecisionHeaders.hStaffCD)) ''職員コード
            c.Add(StringConverter.ToExaminationYM(DecisionHeader.GetHeaderData(ExaminationDecisionDefinition.ExaminationDecisionHeaders.hExaminationYM))) ''再審査対象年月
            ' Creation date is converted by DateUtil.ToJapaneseDate, while the submission date and
            ' file-format code above and below are passed through as stored.
            c.Add(DateUtil.ToJapaneseDate(DecisionHeader.GetHeaderData(ExaminationDecisionDefinition.ExaminationDecisionHeaders.hCreateDate)))
            c.Add(DecisionHeader.GetHeaderData(ExaminationDecisionDefinition.ExaminationDecisionHeaders.hFileFormatKbn)) ''ﾌｧｲﾙ形式区分
            ''トレーラー部分出力

            '基本情報
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hInsCount), StringConverter.editMode.NO)) ''件数
            ' Basic-information group of the trailer: nine columns in a fixed order. Inserting or
            ' moving one shifts every later column in the record.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hTotalCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hTotalPoint), StringConverter.editMode.NO)) ''合計点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKasanlCount), StringConverter.editMode.NO)) ''件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hHumanCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKasanPoint), StringConverter.editMode.NO)) ''加算点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hTotalInsCount), StringConverter.editMode.NO)) ''計件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hTotalHumanCount), StringConverter.editMode.NO)) ''計人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hTotalKasanPoint), StringConverter.editMode.NO)) ''計加算点数

            '緊急一次
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinCount), StringConverter.editMode.NO)) ''件数
            ' Urgent group of the trailer: seven columns, with no human-count total unlike the
            ' basic group.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinHumanCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinPoint), StringConverter.editMode.NO)) ''点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinKasanCount), StringConverter.editMode.NO)) ''件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinKasanPoint), StringConverter.editMode.NO)) ''加算点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinTotalInsCount), StringConverter.editMode.NO)) ''計件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hKinTotalKasanPoint), StringConverter.editMode.NO)) ''計加算点数

            '長期・随時・国試・頻回・初訪    
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hZuiCount), StringConverter.editMode.NO)) ''件数
            ' Last trailer group has only four columns and no total fields, so the record ends
            ' after hZuiKasanCount.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hZuiHumanCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hZuiPoint), StringConverter.editMode.NO)) ''点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionDefinition.ExaminationDecisionTrailers.hZuiKasanCount), StringConverter.editMode.NO)) ''件数

            Return c
        End Function

        ''' <summary>
        ''' Returns one D1 record for detail index row, 21 columns in all. The insurer number is
        ''' copied as stored, and the examination month goes through
        ''' DateUtil.ToJapaneseAlphabeticalMonth. Three groups follow (6 basic, 6 urgent, 4
        ''' long-term/other), then two empty reserve columns. Every numeric field is formatted by
        ''' ToCommaEditSpaceToSpace with editMode.NO.
        ''' </summary>
        Public Function GetDetail(ByVal row As Integer, ByVal DecisionDetails As ReceiveData) As ArrayList
            Dim c As New ArrayList
            c.Add("D1") ''ﾚｺｰﾄﾞ種別
            ''被保険者番号 
            c.Add(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hInsurerNo)) ''明細

            ''再審査対象年月(審査対象年月)
            c.Add(DateUtil.ToJapaneseAlphabeticalMonth(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hExaminasion))) ''明細

            '基本情報
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hCount), StringConverter.editMode.NO)) ''回数
            ' Points column sits between the count and the add-on count; the SO writer's detail
            ' record has no point columns at all.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hMedicalExpence), StringConverter.editMode.NO)) ''合計点数 
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hServiceCount), StringConverter.editMode.NO)) ''加算回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hHKasanPoint), StringConverter.editMode.NO)) ''加算点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hTotalCount), StringConverter.editMode.NO)) ''計回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hTotalKasanPoint), StringConverter.editMode.NO)) ''計加算点数

            ''緊急一次     
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hKinCount), StringConverter.editMode.NO)) ''回数
            ' Urgent group repeats the basic group's six-column pattern, using the hKin fields.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hKinPoint), StringConverter.editMode.NO)) ''合計点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hKinKasanCount), StringConverter.editMode.NO)) ''加算回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hKinKasanPoint), StringConverter.editMode.NO)) ''加算点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hKinTotalCount), StringConverter.editMode.NO)) ''計回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hKinTotalKasanPoint), StringConverter.editMode.NO)) ''計加算点数

            ''長期_随時_国試_頻回_初訪
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hZuiCount), StringConverter.editMode.NO)) ''回数
            ' Long-term/other group has four columns and no total columns, unlike the two groups
            ' before it.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hZuiPoint), StringConverter.editMode.NO)) ''合計点数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hZuiKasanCount), StringConverter.editMode.NO)) ''加算回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionDefinition.ExaminationDecisionDetails.hZuiKasanPoint), StringConverter.editMode.NO)) ''加算点数

            ' The two empty reserve columns keep the record at a fixed width of 21 columns even
            ' though they carry no data.
            c.Add(String.Empty) ''予備1
            c.Add(String.Empty) ''予備2
            Return c
        End Function
    End Class

    ''' <summary>
    ''' 再審査結果ﾚﾎﾟｰﾄ（SO系）印刷クラス
    ''' </summary>
    Public Class ExaminationDecisionSOReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' The CSV is written under a Report folder beneath the application's startup path, and
        ''' printing happens only when CreateCsv returns True. CreateCsv returns True whenever it
        ''' finishes, so printing is skipped only if an exception leaves CreateCsv, and that
        ''' exception then propagates out of Print.
        ''' </summary>
        Public Sub Print(ByVal splitData As ReceiveData)
            ' Folder and file name here must match the CSV path passed to DoReportPrint below, or
            ' the printer would read a different file.
            Dim sp As New ExaminationDecisionSOReportWrite(Application.StartupPath + "\Report", "ExaminationDecisionSO.csv")
            If sp.CreateCsv(splitData) Then
                ' Layout and data paths are built by the same string concatenation on the startup
                ' path as the writer's location.
                DoReportPrint(Application.StartupPath + "\Report\ExaminationDecisionSO.xml", Application.StartupPath + "\Report\ExaminationDecisionSO.csv", 1, "l")
            End If
        End Sub
    End Class

    ''' <summary>
    ''' Same paging as ExaminationDecisionReportWrite, but it reads the SO definition enums, emits
    ''' only count columns, and reports completion through a Boolean.
    ''' </summary>
    Public Class ExaminationDecisionSOReportWrite
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub


        ''' <summary>
        ''' Adds a header before details 0, 12, 24 and so on, and writes a lone header when there
        ''' are no details. It returns True after Write, and the Print method depends on that value.
        ''' </summary>
        Public Function CreateCsv(ByVal examinationDecisionSO As ReceiveData) As Boolean
            Dim csv As New CsvWriter(filePath, fileName)

            Dim detailsCount As Integer = 0

            If examinationDecisionSO.GetDetailCount > 0 Then
                'CSVレコード追加
                '１２レコードごとに改ページ入れ
                For k As Integer = 0 To examinationDecisionSO.GetDetailCount - 1
                    ' detailsCount equals k here, so a header precedes each block of up to twelve
                    ' details. Example: 12 details give 1 header, and 13 give 2.
                    If detailsCount Mod 12 = 0 Then
                        csv.AddRecord(GetHead(0, examinationDecisionSO))
                    End If
                    csv.AddRecord(GetDetail(k, examinationDecisionSO))
                    detailsCount = detailsCount + 1
                Next
            Else
                ' Zero details still yields one H1 record so the printed report shows its totals.
                csv.AddRecord(GetHead(0, examinationDecisionSO))
            End If
            csv.Write()
            ' No False path exists; an exception from the writer leaves the method before this
            ' line.
            Return True
        End Function

        ''' <summary>
        ''' Returns one H1 record of 16 columns: the record type, the same five header values as the
        ''' general writer (read through the SO definition), and then 10 trailer counts for the
        ''' given row. Unlike the general header, no point or add-on-point columns are included.
        ''' </summary>
        Public Function GetHead(ByVal row As Integer, ByVal DecisionHeader As ReceiveData) As ArrayList
            Dim c As New ArrayList
            c.Add("H1") ''ﾚｺｰﾄﾞ種別
            c.Add(DecisionHeader.GetHeaderData(ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.outPutdate)) ''提出年月日
            c.Add(DecisionHeader.GetHeaderData(ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.hStaffCD)) ''職員コード
            c.Add(StringConverter.ToExaminationYM(DecisionHeader.GetHeaderData(ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.hExaminationYM))) ''再審査対象年月
            c.Add(DateUtil.ToJapaneseDate(DecisionHeader.GetHeaderData(ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.hCreateDate)))
            c.Add(DecisionHeader.GetHeaderData(ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.hFileFormatKbn)) ''ﾌｧｲﾙ形式区分
            'トレーラー部分出力
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hInsCount), StringConverter.editMode.NO)) ''件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hTotalCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hKasanlCount), StringConverter.editMode.NO)) ''件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hHumanCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hTotalInsCount), StringConverter.editMode.NO)) ''計件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hTotalHumanCount), StringConverter.editMode.NO)) ''計人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hKinCount), StringConverter.editMode.NO)) ''件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hKinHumanCount), StringConverter.editMode.NO)) ''人数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hKinKasanCount), StringConverter.editMode.NO)) ''件数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.hKinKasanHumanCount), StringConverter.editMode.NO)) ''人数

            Return c
        End Function

        ''' <summary>
        ''' Returns one D1 record of 12 columns for detail index row. That is the record type, the
        ''' insurer number, the converted examination month, nine count columns in three groups of
        ''' basic, urgent and long-term/other, and one empty reserve column. Each count is formatted
        ''' with ToCommaEditSpaceToSpace using editMode.NO.
        ''' </summary>
        Public Function GetDetail(ByVal row As Integer, ByVal DecisionDetails As ReceiveData) As ArrayList
            Dim c As New ArrayList
            c.Add("D1") ''ﾚｺｰﾄﾞ種別
            c.Add(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hInsurerNo)) ''被保険者番号 
            c.Add(DateUtil.ToJapaneseAlphabeticalMonth(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hExaminasion))) ''再審査対象年月(審査対象年月)
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hCount), StringConverter.editMode.NO)) ''回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hServiceCount), StringConverter.editMode.NO)) ''加算回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hTotalCount), StringConverter.editMode.NO)) ''計回数
            ' Urgent group starts here: count, add-on count and total count, with no point values.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hKinCount), StringConverter.editMode.NO)) ''回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hKinKasanCount), StringConverter.editMode.NO)) ''加算回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hKinTotalCount), StringConverter.editMode.NO)) ''計回数
            ' Long-term/other group has only count and add-on count, with no total column.
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hZuiCount), StringConverter.editMode.NO)) ''回数
            c.Add(StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, ExaminationDecisionSODefinition.ExaminationDecisionSODetails.hZuiKasanCount), StringConverter.editMode.NO)) ''加算回数
            ' A single empty reserve column pads the record to 12 columns.
            c.Add(String.Empty) ''予備
            Return c
        End Function
    End Class

End Namespace
