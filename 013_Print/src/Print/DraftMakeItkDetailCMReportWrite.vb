' Builds the CSV for the CM split-data draft report from a ReceiveData object and writes it
' through CsvWriter. CreateCsv walks the detail rows in order. Every 34 rows it first adds an H1
' header record and a T1 trailer record, then adds one D1 record per row, so each group of up to
' 34 detail lines has its own header and trailer. Header fields come from GetHeaderData, detail
' fields from GetDetailData by row, and trailer fields from GetTrailerData keyed by a zero-based
' page index. Several numeric columns go through StringConverter.ToCommaEditSpaceToSpace in
' ZeroToSpace mode, and dates go through DateUtil. The print classes in this document call
' DoReportPrint only when CreateCsv returns True.
Imports Business.Reexamination.TO
Imports Business.Reexamination.TO.DraftMakeItkDetailCMDefinition
Imports Util


Namespace Print
    '************************************************
    '* クラス名 ： DraftMakeItkDetailCMReportWrite
    '* 機能     ： 分割データに対する下書き－見出データ分割(CM)帳票のCSVファイルを作成する
    '************************************************
    Public Class DraftMakeItkDetailCMReportWrite

        '* ファイルパス
        Private filePath As String

        '* ファイル名
        Private fileName As String

        '* コンストラクタ
        Public Sub New(ByVal path As String, ByVal file As String)
            ' The path and file name are kept only to build the CsvWriter inside CreateCsv;
            ' nothing touches the file until CreateCsv runs.
            filePath = path
            fileName = file
        End Sub

        ''' <summary>分割データに対する下書き－見出データ分割(CM)帳票のCSV出力処理 </summary>
        ''' <param name="splitData">分割データTO(iNKK-101画面で表示されているデータ)</param>
        ''' <returns> - TRUE - 処理成功 / - False - 処理失敗 </returns>
        ''' <remarks></remarks>
        Public Function CreateCsv(ByVal splitData As ReceiveData) As Boolean

            ' Setting the function name presets the result, so reaching End Function after
            ' csvWrite.Write() reports success. Only the empty-data check returns False, and it
            ' does so before any record is added or written. There is no Try block, so an
            ' exception from CsvWriter reaches the caller instead of producing False.
            CreateCsv = True

            ' CSV関連
            Dim csvWrite As New CsvWriter(filePath, fileName)
            ' Counts detail records already added. It is tested before it is incremented, so rows
            ' 0, 34, 68 and so on each start a new page. Example: 70 detail rows get
            ' header/trailer pairs before rows 0, 34 and 68, giving pages of 34, 34 and 2 lines.
            Dim iCnt As Integer = 0
            ' Zero-based index of the page being started, used by GetTrailerData to look up
            ' trailer values per page. It is set only when iCnt is a multiple of 34, so the
            ' division is exact (68 / 34 = 2) and CInt never rounds. Despite its name it is not a
            ' total page count.
            Dim iTotalPage As Integer = 0

            '総記事数
            If splitData.GetDetailCount() <= 0 Then
                ' 指定データが0件の場合、処理を中断しＦＡＬＳＥを返す
                Return False
            End If

            ' データ件数分繰り返し
            For row As Integer = 0 To splitData.GetDetailCount() - 1

                ' ヘッダー・トレイラー項目出力(基本、初期)
                If iCnt Mod 34 = 0 Then
                    '1ページ目を作成
                    iTotalPage = CInt(iCnt / 34)
                    ' ヘッダー項目の格納
                    csvWrite.AddRecord(GetDraftMakeItkDetailCMHeaders(splitData))

                    ' トレイラー項目の格納
                    csvWrite.AddRecord(GetDraftMakeItkDetailCMTrailers(iTotalPage, splitData))
                End If

                ' 詳細記事項目出力
                csvWrite.AddRecord(GetDraftMakeItkDetailCMDetails(row, splitData))

                '記事数カウント
                iCnt = iCnt + 1
            Next

            ' 帳票出力データ作成
            csvWrite.Write()

        End Function

        ''' <summary>
        ''' 分割データに対する下書き－見出データ分割(CM)のCSVのD項目を作成する
        ''' </summary>
        ''' <param name="row">見出しデータの行位置</param>
        ''' <param name="splitData">分割データTO(iNKK-101画面で表示されているデータ)</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetDraftMakeItkDetailCMDetails(ByVal row As Integer, ByVal splitData As ReceiveData) As ArrayList
            ' D項目を作成
            Return New ArrayList From {"D1", _
                                       splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.COL_NAME), _
                                            splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.KBKN_START_VALUE), _
                                            splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.KBKN_END_VALUE), _
                                            splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.CARE_TYPE), _
                                            splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.HANI_GENGAKU), _
                                            splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.INSURED_NO), _
                                            DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.SERVICE_PRVD_MONTH), True), _
                                            StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.RIYOUSHA_FTN), StringConverter.editMode.ZeroToSpace), _
                                            StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.GENMYO_RYOUYOUHI), StringConverter.editMode.ZeroToSpace), _
                                            StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.GENJISSITSU_SEISEKI), StringConverter.editMode.ZeroToSpace), _
                                            StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.SAKUJO_RYOUYOUHI), StringConverter.editMode.ZeroToSpace), _
                                         splitData.GetDetailData(row, DraftMakeItkDetailCMDetails.RESULT_CODE)}

        End Function

        ''' <summary>
        ''' 分割データに対する下書き－見出データ分割(CM)のCSVのH項目を作成する
        ''' </summary>
        ''' <param name="splitData">分割データTO(iNKK-101画面で表示されているデータ)</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetDraftMakeItkDetailCMHeaders(ByVal splitData As ReceiveData) As ArrayList

            ' H項目を作成
            Return New ArrayList From {"H1", _
                                       StringConverter.ToExaminationYM(splitData.GetHeaderData(DraftMakeItkDetailCMHeaders.EXM_YEAR)), _
                                            splitData.GetHeaderData(DraftMakeItkDetailCMHeaders.EXM_CODE), _
                                            splitData.GetHeaderData(DraftMakeItkDetailCMHeaders.EXM_NAME), _
                                            DateUtil.ToJapaneseDate(splitData.GetHeaderData(DraftMakeItkDetailCMHeaders.RECEIPT_DATE)), _
                                         splitData.GetHeaderData(DraftMakeItkDetailCMHeaders.OFFICESYOGUCD)}

        End Function

        ''' <summary>
        ''' 分割データに対する下書き－見出データ分割(CM)のCSVのT項目を作成する
        ''' </summary>
        ''' <param name="pageCount">現在のページ数</param>
        ''' <param name="splitData">分割データTO(iNKK-101画面で表示されているデータ)</param>
        ''' <returns>CSV出力データ</returns>
        ''' <remarks></remarks>
        Public Function GetDraftMakeItkDetailCMTrailers(ByVal pageCount As Integer, ByVal splitData As ReceiveData) As ArrayList
            ' T項目を作成
            Return New ArrayList From {"T1", _
                                        StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, DraftMakeItkDetailCMTrailers.SERVICE_PRVD_MONTH), StringConverter.editMode.ZeroToSpace), _
                                         StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, DraftMakeItkDetailCMTrailers.RIYOUSHA_FTN), StringConverter.editMode.ZeroToSpace), _
                                         StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, DraftMakeItkDetailCMTrailers.GENMYO_RYOUYOUHI), StringConverter.editMode.ZeroToSpace), _
                                         StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(pageCount, DraftMakeItkDetailCMTrailers.GENJISSITSU_SEISEKI), StringConverter.editMode.ZeroToSpace)}
        End Function


    End Class

End Namespace
