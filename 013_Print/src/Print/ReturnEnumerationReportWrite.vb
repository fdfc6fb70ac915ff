' Converts received return data into CSV records for the return list report: H1 header records
' built from the header fields and one D1 record per detail row. A header record is repeated
' before every 12 detail rows. When there are no detail rows, CreateCsv returns False without
' writing, and the print class uses that to skip printing. The layout for every detail row is
' chosen once, from the detail data count of row 0, and passed into GetDetail.
Namespace Print
Public Class ReturnEnumerationReportWrite

    Private filePath As String
    Private fileName As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="path">ファイルパス</param>
    ''' <param name="file"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal path As String, ByVal file As String)
        Me.filePath = path
        Me.fileName = file
    End Sub

    ''' <summary>
    ''' CSVファイルを作成する
    ''' </summary>
    ''' <param name="splitData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean

        Dim csvWriter As New CsvWriter(Me.filePath, Me.fileName)
        Dim rowCount As Integer = 0
        ' A zero or negative detail count returns before GetDetailDataCount(0) is read, so row 0
        ' is only indexed when it exists.
        If splitData.GetDetailCount <= 0 Then
            Return False
        End If
        ' Only row 0's count is read, and every later row uses the same layout, even if its own
        ' count differs.
        Dim detailDataCount As Integer = splitData.GetDetailDataCount(0)
        '月途中の事業所が途中の月で介護報酬減算対象の表示を行うため
        For i As Integer = 0 To splitData.GetDetailCount - 1
            ' Row counts 0, 12, 24 and so on each get a header, so 13 detail rows produce two H1
            ' records.
            If rowCount Mod 12 = 0 Then
                'ヘッダー
                csvWriter.AddRecord(Me.GetHead(splitData))
            End If
            csvWriter.AddRecord(Me.GetDetail(i, splitData, detailDataCount))

            rowCount = rowCount + 1
        Next
        ' All collected records are written in one call after the loop, and True is returned only
        ' after that call finishes.
        csvWriter.Write()

        Return True

    End Function

    ''' <summary>
    ''' ヘッダー部分の値を取得する
    ''' </summary>
    ''' <param name="splitData">通し番号順返戻レコードデータリスト</param>
    ''' <returns>値をセットしたArrayList</returns>
    Public Function GetHead(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Collections.ArrayList

        ' The examination year-month and the produce date go through the shared converters. Office
        ' number, office name and page number are copied as stored, so the page number comes from
        ' the data, not from the loop.
        Return New Collections.ArrayList(New Object() { _
                    "H1", _
                    splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationHeaders.OfficeNo), _
                    splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationHeaders.OfficeName), _
                    Util.StringConverter.ToExaminationYM(splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationHeaders.ExaminationYM)), _
                    Util.DateUtil.ToJapaneseDate(splitData.GetHeaderData( _
                                Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationHeaders.ProduceYMD)), _
                    splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationHeaders.PageNo) _
                    })
    End Function

    ''' <summary>
    ''' 各明細部分の値を取得する
    ''' </summary>
    ''' <param name="row"></param>
    ''' <param name="splitData">通し番号順返戻レコードデータリスト</param>
    ''' <param name="detailDataCount"></param>
    ''' <returns>値をセットしたArrayList</returns>
    Public Function GetDetail(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal detailDataCount As Integer) As Collections.ArrayList

        Dim addArray As New Collections.ArrayList

        ' The first seven columns are the same in both layouts; only the columns after the service
        ' name differ.
        addArray.Add("D1")
        addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.InsurerNo))
        addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.InsuredNo))
        addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.InsuredName))
        addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.Law))
        addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.PayRetrieve))
        addArray.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData( _
                                row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.VolumeYM), True))
        addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ServiceName))

        Dim targetYM As String = splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationHeaders.ExaminationYM)
        ' With 15 or fewer data items per row, the service division column is left empty; with 16
        ' or more it is filled, so a count of 16 selects the second branch. Both branches add the
        ' same number of columns, so the CSV layout stays fixed.
        If detailDataCount <= 15 Then
            '前段明細の場合
            addArray.Add(String.Empty)
            addArray.Add(Util.StringConverter.ToCommaEditSpaceToSpace( _
                                    splitData.GetDetailData(row, _
                                        Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.Unitage), _
                                        Util.StringConverter.editMode.COMMA_EDIT_ZERO)) '単位数
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ReturnCode))
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ReturnReason))
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ReturnReasonText))
        Else
            '後段明細の場合
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ServiceDivision)) 'サービス区分
            addArray.Add(Util.StringConverter.ToCommaEditSpaceToSpace( _
                                    splitData.GetDetailData(row, _
                                        Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.Unitage), _
                                        Util.StringConverter.editMode.COMMA_EDIT_ZERO)) '単位数
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ReturnCode))
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ReturnReason))
            addArray.Add(splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationDefinition.ReturnEnumerationDetails.ReturnReasonText))
        End If
        Return addArray

    End Function


End Class
End Namespace
