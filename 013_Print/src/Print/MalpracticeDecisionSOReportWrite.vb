' Turns a ReceiveData into the records of the MalpracticeDecisionSO CSV, using the
' MalpracticeDecisionSODefinition field keys. CreateCsv adds an H1 record from GetContent before
' each block of 15 detail rows and a D1 record from GetMalpracticeDecisionDetails for every row,
' then calls Write once. It returns False without adding records when there are no details. Path
' and file name are held from the constructor until CreateCsv builds its CsvWriter.
Imports Business.Reexamination.TO.MalpracticeDecisionSODefinition
Imports Util
Imports Business.Reexamination.TO


Namespace Print

    Public Class MalpracticeDecisionSOReportWrite

#Region "フィールド"

        ''' <summary>パス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' Only stores the values; CreateCsv passes them to CsvWriter on each call.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

#End Region

#Region "CSV作成処理"

#Region "実行"

        ''' <summary>
        ''' The Boolean result tells MalpracticeDecisionSOReportPrint whether to print, and it is
        ''' False only for zero detail rows.
        ''' </summary>
        Public Function CreateCsv(ByVal splitData As ReceiveData) As Boolean
            Dim csv As New CsvWriter(filePath, fileName)
            Dim j As Integer = 0

            ' 明細が0件の場合は印刷しない。
            If splitData.GetDetailCount <= 0 Then
                Return False
            End If

            For i As Integer = 0 To splitData.GetDetailCount - 1
                ' j starts at 0 and grows by one per detail, so headers land before rows 0, 15 and
                ' 30. 15 details give one header; 16 give two.
                If j Mod 15 = 0 Then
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
        ''' Builds the 9-field H1 record: tag, deal month, office number and name, print date,
        ''' examination kind, and three totals read from trailer row 0. It carries three fewer
        ''' totals than the header in MalpracticeDecisionReportWrite.
        ''' </summary>
        Public Function GetContent(ByVal splitData As ReceiveData) As ArrayList
            Dim content As New ArrayList
            content.Add("H1")  ' レコード
            content.Add(StringConverter.ToDealYM(splitData.GetHeaderData(MalpracticeDecisionSOHeaders.DealYM)))           ' 処理年月
            content.Add(splitData.GetHeaderData(MalpracticeDecisionSOHeaders.OfficeNo))              ' 事業所番号
            content.Add(splitData.GetHeaderData(MalpracticeDecisionSOHeaders.OfficeName))             ' 事業所
            content.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(MalpracticeDecisionSOHeaders.PrintDate)))        ' 発行年月日
            content.Add(splitData.GetHeaderData(MalpracticeDecisionSOHeaders.ExaminationKind))        ' 審査区分
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionSOTrailers.TotalCount4), StringConverter.editMode.PlusToSpace))             '左側告知理由別集計・合計
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionSOTrailers.TotalCount5), StringConverter.editMode.PlusToSpace))             '右側告知理由別集計・合計
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, MalpracticeDecisionSOTrailers.TotalCount6), StringConverter.editMode.PlusToSpace))             '総合計
            Return content
        End Function

#End Region

#Region "明細"

        ''' <summary>
        ''' Builds the 11-field D1 record for one zero-based detail row. The column order matches
        ''' MalpracticeDecisionReportWrite, but the fields are keyed by
        ''' MalpracticeDecisionSODetails.
        ''' </summary>
        Public Function GetMalpracticeDecisionDetails(ByVal row As Integer, ByVal splitData As ReceiveData) As ArrayList
            Dim content As New ArrayList
            content.Add("D1")            'レコード
            content.Add(splitData.GetDetailData(row, MalpracticeDecisionSODetails.APNo))              'リストNO
            content.Add(splitData.GetDetailData(row, MalpracticeDecisionSODetails.ReceiptNo))         '整理番号
            content.Add(splitData.GetDetailData(row, MalpracticeDecisionSODetails.ReceiptSubNo))      '整理番号枝番
            content.Add(splitData.GetDetailData(row, MalpracticeDecisionSODetails.UserName))          '利用者氏名
            content.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, MalpracticeDecisionSODetails.ExaminationYM), True))    '審査年月 
            content.Add(splitData.GetDetailData(row, MalpracticeDecisionSODetails.LnReasonCode))      '左告知コード
            content.Add(splitData.GetDetailData(row, MalpracticeDecisionSODetails.RnReasonCode))      '右告知コード
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, MalpracticeDecisionSODetails.LnFixedCost), StringConverter.editMode.PlusToSpace))        '左費用額
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, MalpracticeDecisionSODetails.RnFixedCost), StringConverter.editMode.PlusToSpace))        '右費用額
            ' The empty string gives every D1 record a blank last column.
            content.Add(String.Empty)
            Return content
        End Function

#End Region

#End Region

    End Class

End Namespace
