' Converts received return data into CSV records for the SO return list report, using the SO
' header and detail definitions. CreateCsv writes an H1 header record before every 12 detail rows
' and one D1 record per detail row. When there are no rows it returns False without writing.
' Unlike the non-SO writer, GetDetail has one fixed layout that always fills the service division
' column.
Namespace Print
Public Class ReturnEnumerationSOReportWrite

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
        ' Returning here, before GetDetailDataCount(0), keeps row 0 from being read when no rows
        ' exist.
        If splitData.GetDetailCount <= 0 Then
            Return False
        End If
        Dim detailDataCount As Integer = splitData.GetDetailDataCount(0)
        '月途中の事業所が途中の月で介護報酬減算対象の表示を行うため
        For i As Integer = 0 To splitData.GetDetailCount - 1
            ' Rows 0, 12, 24 and so on start a new block with a header, so 25 rows produce three
            ' H1 records.
            If rowCount Mod 12 = 0 Then
                'ヘッダー
                csvWriter.AddRecord(Me.GetHead(splitData))
            End If
            csvWriter.AddRecord(Me.GetDetail(i, splitData, detailDataCount))

            rowCount = rowCount + 1
        Next
        ' Records are written in one call after the loop, and True is returned only after that
        ' call.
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
        ' number, office name and page number are copied as stored in the header data.
        Return New Collections.ArrayList(New Object() { _
                    "H1", _
                    splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSOHeaders.OfficeNo), _
                    splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSOHeaders.OfficeName), _
                    Util.StringConverter.ToExaminationYM( _
                            splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSOHeaders.ExaminationYM)), _
                    Util.DateUtil.ToJapaneseDate(splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSOHeaders.ProduceYMD)), _
                    splitData.GetHeaderData(Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSOHeaders.PageNo) _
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

        ' Each row has thirteen columns: the tag, insurer and insured numbers, name, law, pay
        ' retrieve, converted volume month, service name, service division, comma-formatted
        ' unitage, and the return code, reason and reason text. This is the same column count as
        ' the non-SO detail records.
        Return New Collections.ArrayList(New Object() { _
                    "D1", _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.InsurerNo), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.InsuredNo), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.InsuredNameSO), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.MedicalLaw), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.PayRetrieve), _
                    Util.DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, _
                                Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.VolumeYM), True), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.ServiceName), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.ServiceDivision),
                    Util.StringConverter.ToCommaEditSpaceToSpace( _
                                    splitData.GetDetailData(row, _
                                        Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.Unitage), _
                                        Util.StringConverter.editMode.COMMA_EDIT_ZERO), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.ReturnCode), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.ReturnReason), _
                    splitData.GetDetailData(row, Business.Reexamination.TO.ReturnEnumerationSODefinition.ReturnEnumerationSODetails.ReturnReasonText) _
                    })

    End Function


End Class
End Namespace
