Namespace Print
''' <summary>
''' Builds the reexamination decision CSV: one H1 header record before every block of 15 D1 detail
''' records, all written by a single Write at the end.
''' </summary>
Public Class ReexaminationDecisionReportWrite

    ''' <summary>
    ''' Folder path kept from the constructor and passed, together with fileName, to the CsvWriter
    ''' that CreateCsv creates on each call. Nothing else in the class reads it.
    ''' </summary>
    Private filePath As String
    ''' <summary>
    ''' File name paired with filePath. The class never changes it after construction, so every
    ''' CreateCsv call on one instance targets the same path and name.
    ''' </summary>
    Private fileName As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="path">ファイルパス</param>
    ''' <param name="file"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal path As String, ByVal file As String)
        ' The constructor only stores the values and does no checks. A Nothing or malformed path
        ' is first used when CreateCsv constructs its CsvWriter.
        Me.filePath = path
        ' Setting both fields here is the only setup CreateCsv needs, so an instance can build the
        ' CSV as soon as it is created.
        Me.fileName = file
    End Sub

    ''' <summary>
    ''' CSVファイルを作成する
    ''' </summary>
    ''' <param name="splitData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean
        ' The writer is created before the empty check, so with no rows it is constructed but
        ' Write is never called.
        Dim csvWriter As New CsvWriter(Me.filePath, Me.fileName)
        ' Counts the D1 records added so far. It rises by one on every pass, in step with i, so at
        ' the Mod test it always equals the index of the row about to be written. The header
        ' decision is keyed on this count.
        Dim rowCount As Integer = 0
        ' With no detail rows nothing is written and False is returned, which lets the caller skip
        ' printing.
        If splitData.GetDetailCount <= 0 Then
            ' This return comes before GetContent or GetReexaminationDecisionTrailers is called,
            ' so with no details the header data and trailer row 0 are never read. Input that has
            ' a header but no detail rows still returns False without touching them.
            Return False
        End If
        ' VB evaluates the For bounds once, so GetDetailCount is read once here. Rows are visited
        ' in index order, 0 to count - 1, which makes the CSV order the same as the detail order
        ' in splitData.
        For i As Integer = 0 To splitData.GetDetailCount - 1
            ' 15 details per page: rows 0, 15, 30 and so on get a header first, so 31 rows give 3
            ' headers and 34 records in all.
            If rowCount Mod 15 = 0 Then
                'ヘッダー
                csvWriter.AddRecord(Me.GetContent(splitData))
            End If
            ' The detail for row i is added after any header for its block, so each block reads H1
            ' followed by up to 15 D1 records. Only the last block can be short: with 31 rows the
            ' third block holds just row 30. Each call builds a new ArrayList, so records do not
            ' share a list.
            csvWriter.AddRecord(Me.GetReexaminationDecisionTrailers(i, splitData))

            ' The increment must come after the Mod test and the detail record. If it were moved
            ' above the test, row 0 would test 1 Mod 15 and get no header. Headers would then land
            ' before rows 14, 29 and so on, leaving the first block without one.
            rowCount = rowCount + 1
        Next
        ' AddRecord only buffers; the records reach the file here, once.
        csvWriter.Write()

        ' True is reached only after Write has run. Any exception from AddRecord or Write is not
        ' caught in this method and reaches the caller instead of a False result. True therefore
        ' means at least one H1 and one D1 record were buffered and written.
        Return True
    End Function

    ''' <summary>
    ''' 明細情報を取得する
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="splitData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetReexaminationDecisionTrailers(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As Collections.ArrayList

        ' The column order must match the report layout. "D1" marks a detail record and the
        ' closing empty string keeps a trailing empty field. Amounts go through
        ' ToCommaEditSpaceToSpace with COMMA_EDIT_ZERO, and VolumeYM goes through
        ' ToJapaneseAlphabeticalMonth.
        Return New Collections.ArrayList(New Object() { _
                    "D1", _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsurerNo), _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsuredNo), _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsuredName), _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.FirstDate), _
                    Util.DateUtil.ToJapaneseAlphabeticalMonth( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.VolumeYM), True), _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.ShotServiceCode), _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.ShotServiceName), _
                    splitData.GetDetailData( _
                            row, _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.ShotDealUnitage), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.Premium), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.OutOfFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.TotalFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.PublicExpenseUnitage), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.PublicExpenseOutOfFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetDetailData(row, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionDetails.PublicExpenseTotalFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    String.Empty _
                    })

    End Function

    ''' <summary>
    ''' 帳票テンプレートに値をセットする
    ''' </summary>
    ''' <param name="splitData"></param>
    ''' <returns>帳票テンプレートにセットされるArrayList</returns>
    ''' <remarks></remarks>
    Public Function GetContent(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Collections.ArrayList

        ' Every repeated header carries the same values: the same PageNo from the header data and
        ' the totals from trailer row 0. The totals therefore cover all the data, not each 15-row
        ' block.
        Return New Collections.ArrayList(New Object() { _
                    "H1", _
                    Util.StringConverter.ToDealYM( _
                            splitData.GetHeaderData(Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.ExaminationYM)), _
                    splitData.GetHeaderData( _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.OfficeNo), _
                    splitData.GetHeaderData( _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.OfficeName), _
                    Util.DateUtil.ToJapaneseDate( _
                            splitData.GetHeaderData(Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.ProduceYMD)), _
                    splitData.GetHeaderData( _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.PageNo), _
                    splitData.GetHeaderData( _
                            Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.TargetYM), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalVolume), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalPremium), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalOutOfFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalPublicExpenseUnitage), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalPublicExpenseOutOfFee), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalPublicExpenseTotal), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalBurden), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                            splitData.GetTrailerData(0, Business.Reexamination.TO.ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.TotalPublicExpenseBurden), _
                            Util.StringConverter.editMode.COMMA_EDIT_ZERO) _
                    })

    End Function

End Class
End Namespace
