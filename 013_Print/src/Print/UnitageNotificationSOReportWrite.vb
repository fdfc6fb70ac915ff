' Writes the CSV for the UnitageNotificationSO layout from one ReceiveData. Its flow matches
' UnitageNotificationReportWrite. CreateCsv returns False with nothing written when there are no
' detail rows. Otherwise it adds an H1 head before each block of sixteen rows and one D1 record
' per row, writes once and returns True. Fields are read through the
' UnitageNotificationSODefinition keys. The head formats the receipt month with ToExaminationYM
' and adds no suffix to it.
Imports Business.Invoice
Imports System.IO
Imports Business.Reexamination.TO.UnitageNotificationSODefinition
Imports Business
Namespace Print
    Public Class UnitageNotificationSOReportWrite

        'CSVパス
        Dim filePath As String
        'CSVファイル名
        Dim fileName As String

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">書き込み対象のCSVパス</param>
        ''' <param name="file">書き込み対象のCSV名</param>
        ''' <remarks></remarks>
        Sub New(ByVal path As String, ByVal file As String)

            ' Only stored; CreateCsv opens its writer on these values.
            Me.filePath = path
            Me.fileName = file

        End Sub

        ''' <summary>
        ''' CSV書き込み
        ''' </summary>
        ''' <remarks></remarks>
        Public Function CreateCsv(ByVal unitageNotificationReport As Reexamination.TO.ReceiveData) As Boolean

            'CSVライター
            Dim writer As CsvWriter
            writer = New CsvWriter(filePath, fileName)
            Dim detailCount As Integer = 0

            ' Zero rows: return before Write, so UnitageNotificationSOReportPrint does not print.
            If unitageNotificationReport.GetDetailCount() <= 0 Then
                Return False
            End If
            For detailCount = 0 To unitageNotificationReport.GetDetailCount() - 1
                ' A head starts each block of sixteen. Example: 33 rows get heads before rows 0,
                ' 16 and 32, so the last block holds a single row.
                If detailCount Mod 16 = 0 Then
                    'ヘッダー
                    writer.AddRecord(Me.GetHead(unitageNotificationReport))
                End If
                ' The row index selects which detail row GetDetail reads.
                writer.AddRecord(Me.GetDetail(detailCount, unitageNotificationReport))
            Next

            '書込み
            writer.Write()

            ' True means the file was written and the caller may print it.
            Return True

        End Function

        ''' <summary>
        ''' ヘッダー部分のデータ
        ''' </summary>
        ''' <param name="notificationHeaders">請求データ</param>
        ''' <returns>ヘッダーレコード</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal notificationHeaders As Reexamination.TO.ReceiveData) As ArrayList
            Dim header As New ArrayList
            ' Seven fields follow H1: insurer number and name, receipt month, output date, and the
            ' three sheet totals.
            header.Add("H1")                                                                                                                '「H1」
            header.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.Hokensha_id))                                         '「保険者番号」
            header.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.Hokensha_nm))                                         '「保険者名」
            ' ToExaminationYM formats the month; no SHINSA text is added here.
            header.Add(Util.StringConverter.ToExaminationYM(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.Rece_Ym)))       '「レセプト年月」
            header.Add(Util.DateUtil.ToJapaneseDate(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.Output_Date)))           '「出力日付」
            ' The totals are copied as stored, with no number formatting.
            header.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.Edit_Total))                                          '「編集枚数」
            header.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.Main_Total))                                          '「メイン枚数」
            header.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.S_Total))                                             '「Ｓ加算枚数」
            Return header
        End Function


        ''' <summary>
        ''' 詳細設定
        ''' </summary>
        ''' <param name="row">現在の行数</param>
        ''' <returns>詳細レコード</returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal row As Integer, ByVal notificationDetails As Reexamination.TO.ReceiveData) As ArrayList

            Dim detail As New ArrayList
            ' Ten fields follow D1, all read for the same row index.
            detail.Add("D1")                                                                                           '「D1」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Reco_Seq))                  '「レセプト番号」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.User_No))                   '「利用者負担者番号」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.User_Nm))                   '「利用者名」
            ' Only the service month goes through ToJapaneseAlphabeticalMonth, with True as its
            ' second argument.
            detail.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Service_Ym), True))   '「利用年月」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Hoken_Sy_Title))            '「保険/市区町村（タイトル）」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Hoken_Sy_No))               '「保険/市区町村（本体）」
            ' The time field alone passes through ToCommaEditSpaceToSpace with editMode.None; the
            ' other fields are copied raw.
            detail.Add(Util.StringConverter.ToCommaEditSpaceToSpace(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Time), Util.StringConverter.editMode.None))                                            '「請求時間数」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Counts))                    '「請求回数」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Chk_Week))                  '「請求週」
            detail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Bill_Detail))               '「請求内容」

            Return detail
        End Function

    End Class
End Namespace
