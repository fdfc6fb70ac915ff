' Turns a ReceiveData into the records of the malpractice decision CSV. CreateCsv walks the detail
' rows in order and adds an H1 header record from GetContent before each block of 15 details. It
' adds a D1 record from GetMalpracticeDecisionDetails for every row and then calls Write once. The
' folder and file name given to the constructor are kept in fields and used only when CreateCsv
' creates its CsvWriter.
Imports Business.Reexamination.TO.MalpracticeDecisionDefinition
Imports Util
Imports Business.Reexamination.TO


Namespace Print

    Public Class MalpracticeDecisionReportWrite

#Region "フィールド"

        ''' <summary>パス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

#End Region

#Region "コンストラクタ"

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

#End Region

#Region "CSV作成処理"

#Region "実行"

        ''' <summary>
        ''' Returns True once the records are written. Returns False before any record is added when
        ''' there are no detail rows, and MalpracticeDecisionReportPrint prints only on True.
        ''' </summary>
        Public Function CreateCsv(ByVal splitData As ReceiveData) As Boolean
            Dim csv As New CsvWriter(filePath, fileName)
            Dim j As Integer = 0

            ' 明細が0件の場合は印刷しない。
            If splitData.GetDetailCount <= 0 Then
                Return False
            End If

            For i As Integer = 0 To splitData.GetDetailCount - 1
                ' j counts the details already added, so a header comes before details 0, 15, 30
                ' and so on. With 32 details three headers are written, and the last block holds 2
                ' rows.
                If j Mod 15 = 0 Then
                    ' Every header is rebuilt from the same header fields and trailer row 0, so
                    ' each 15-row block repeats the same values.
                    csv.AddRecord(Me.GetContent(splitData))
                End If
                    csv.AddRecord(Me.GetMalpracticeDecisionDetails(i, splitData))
                    j += 1
            Next
            csv.Write()

            Return True

        End Function

#End Region

#Region "先頭"

        ''' <summary>
        ''' Builds the 12-field H1 record: the tag, then five header values with the deal month and
        ''' print date reformatted. Six totals follow, TotalCount4 to TotalCount9, all read from
        ''' trailer row 0 and each formatted by ToCommaEditSpaceToSpace in PlusToSpace mode.
        ''' </summary>
        Public Function GetContent(ByVal splitData As ReceiveData) As ArrayList
            Dim content As New ArrayList
            content.Add("H1")  ' レコード
            content.Add(StringConverter.ToDealYM(splitData.GetHeaderData(MalpracticeDecisionHeaders.DealYM)))           ' 処理年月
            content.Add(splitData.GetHeaderData(MalpracticeDecisionHeaders.OfficeNo))              ' 事業所番号
            content.Add(splitData.GetHeaderData(MalpracticeDecisionHeaders.OfficeName))             ' 事業所
            content.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(MalpracticeDecisionHeaders.PrintDate)))        ' 発行年月日
            content.Add(splitData.GetHeaderData(MalpracticeDecisionHeaders.ExaminationKind))        ' 審査区分
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.TotalCount4), StringConverter.editMode.PlusToSpace))             '左側告知理由別集計・合計
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.TotalCount5), StringConverter.editMode.PlusToSpace))             '右側告知理由別集計・合計
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.TotalCount6), StringConverter.editMode.PlusToSpace))             '総合計
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.TotalCount7), StringConverter.editMode.PlusToSpace))
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.TotalCount8), StringConverter.editMode.PlusToSpace))
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionTrailers.TotalCount9), StringConverter.editMode.PlusToSpace))
            Return content
        End Function

#End Region

#Region "明細"

        ''' <summary>
        ''' Builds the 11-field D1 record for the zero-based detail row passed by CreateCsv. The two
        ''' cost fields get comma formatting, and the examination month is converted with
        ''' ToJapaneseAlphabeticalMonth.
        ''' </summary>
        Public Function GetMalpracticeDecisionDetails(ByVal row As Integer, ByVal splitData As ReceiveData) As ArrayList
                Dim content As New ArrayList
                content.Add("D1")            'レコード
                content.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.APNo))              'リストNO
                content.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.ReceiptNo))         '整理番号
                content.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.ReceiptSubNo))      '整理番号枝番
                content.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.UserName))          '利用者氏名
                content.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, MalpracticeDecisionDetails.ExaminationYM), True))    '審査年月 
                content.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.LnReasonCode))      '左告知コード
                content.Add(splitData.GetDetailData(row, MalpracticeDecisionDetails.RnReasonCode))      '右告知コード
                content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, MalpracticeDecisionDetails.LnFixedCost), StringConverter.editMode.PlusToSpace))        '左費用額
                content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, MalpracticeDecisionDetails.RnFixedCost), StringConverter.editMode.PlusToSpace))        '右費用額
                ' Adds a blank last field, so each D1 record ends with an empty column.
                content.Add(String.Empty)
                Return content
        End Function

#End Region

#End Region

    End Class

End Namespace
