' Writes the malpractice decision notice (fraudulent claim) data held in a ReceiveData to
' MalpracticeDecision.csv in the Report folder under the application startup path. It then hands
' that CSV and the matching MalpracticeDecision.xml layout to the inherited DoReportPrint.
' MalpracticeDecisionReportPrint drives the flow, and MalpracticeDecisionReportWrite builds the
' records. The records are "H1" header records built from header and trailer data, placed between
' "D1" detail records, one per detail row. Printing happens only when CreateCsv returns True.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.MalpracticeDecisionDefinition
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 不正診療決定通知書（不正請求）をCSV出力する処理を担います
    ''' </summary>
    Public Class MalpracticeDecisionReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' The CSV path built here must match the second argument passed to DoReportPrint, because
        ''' both are assembled separately from Application.StartupPath. Renaming the file means
        ''' changing both places.
        ''' </summary>
        Public Sub Print(ByVal entity As ReceiveData)
            Dim report As New MalpracticeDecisionReportWrite(Application.StartupPath & "\Report", "MalpracticeDecision.csv")
            If report.CreateCsv(entity) = True Then
                'レポートフォーマット定義ファイルからプログラムで組込すレポートにバインドさせるために
                '帳票処理を行う
                Me.DoReportPrint(Application.StartupPath & "\Report\MalpracticeDecision.xml", _
                    Application.StartupPath & "\Report\MalpracticeDecision.csv", 1, "l")
            End If
        End Sub

    End Class

    Public Class MalpracticeDecisionReportWrite
        ''' <summary>フォルダパス</summary>
        Private filePath As String
        ''' <summary>ファイル名</summary>
        Private fileName As String

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">ファイルへのパス</param>
        ''' <param name="file">ファイル名</param>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Returns False, before Write is reached, when GetDetailCount is zero or negative;
        ''' otherwise it returns True after writing. A header record goes ahead of every 15th
        ''' detail. With 32 details, headers precede rows 0, 15 and 30, giving 3 + 32 = 35 records.
        ''' </summary>
        Public Function CreateCsv(ByVal splitData As ReceiveData) As Boolean

            Dim csv As New CsvWriter(filePath, fileName)

            Dim rowCount As Integer = 0
            If splitData.GetDetailCount <= 0 Then
                Return False
            End If

            'CSVファイルにレコードを追加
            For row As Integer = 0 To splitData.GetDetailCount - 1

                '各ページの先頭にヘッダーレコードを追加
                If rowCount Mod 15 = 0 Then
                    ' GetContent is rebuilt for each page from the same header fields and trailer
                    ' index 0, so every header record in the file is identical.
                    csv.AddRecord(GetContent(splitData))
                End If

                'レコードを１行ずつ追加
                csv.AddRecord(GetMalpracticeDecisionDetails(row, splitData))

                rowCount += 1
            Next

            ' Write is called once, after every header and detail record has been added.
            csv.Write()

            Return True
        End Function

        ''' <summary>
        ''' ヘッダー行のデータ項目定義を行う
        ''' </summary>
        Public Function GetContent(ByVal splitData As ReceiveData) As ArrayList
            Dim totalRows As New ArrayList

            '出力する列数をあらかじめAddしておく
            totalRows.Add("H1")
            ' Fields are positional. After the "H1" tag come the processing month, prefecture code
            ' and name, creation date, phone number, then six trailer values, for 12 fields. Every
            ' trailer value comes from trailer 0, so at least one trailer record must exist.
            totalRows.Add(StringConverter.ToDealYM(splitData.GetHeaderData(MalpracticeDecisionHeaders.処理年月)))
            totalRows.Add(splitData.GetHeaderData(MalpracticeDecisionHeaders.都道府県コード))
            totalRows.Add(splitData.GetHeaderData(MalpracticeDecisionHeaders.都道府県名))
            totalRows.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(MalpracticeDecisionHeaders.作成年月日)))
            totalRows.Add(splitData.GetHeaderData(MalpracticeDecisionHeaders.電話番号))
            totalRows.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.請求年月日), StringConverter.editMode.z))
            totalRows.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.提出年月日), StringConverter.editMode.z))
            totalRows.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.再審査日), StringConverter.editMode.z))
            totalRows.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.決定年月日), StringConverter.editMode.z))
            totalRows.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.返戻年月日), StringConverter.editMode.z))
            totalRows.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.自己負担額), StringConverter.editMode.z))

            Return totalRows
        End Function

        ''' <summary>
        ''' Builds one "D1" record for the given detail index, which must lie between 0 and
        ''' GetDetailCount - 1, as the loop in CreateCsv ensures. The service month goes through
        ''' ToJapaneseAlphabeticalMonth, and both amounts go through ToCommaEditSpaceToSpace.
        ''' </summary>
        Public Function GetMalpracticeDecisionDetails(ByVal row As Integer, ByVal splitData As ReceiveData) As ArrayList
            Dim details As New ArrayList

            '各レコードの出力する列数をAddする
            details.Add("D1")
            details.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.事業所番号))
            details.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.事業所名))
            details.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.被保険者証記号))
            details.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.被保険者証番号))
            details.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, MalpracticeDecisionDetails.サービス提供年月)))
            details.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.被保険者名))
            details.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.受給者番号))
            details.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, MalpracticeDecisionDetails.請求額), StringConverter.editMode.z))
            details.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, MalpracticeDecisionDetails.査定金額), StringConverter.editMode.z))
            ' A blank final field ends every detail record, giving 11 fields: the tag, nine data
            ' values and this one.
            details.Add(String.Empty)

            Return details

        End Function

    End Class

End Namespace
