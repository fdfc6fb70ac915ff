' Builds and prints two CSV-backed reports from one ReceiveData: a reexamination decision
' breakdown list and its summary ("SO") list. Each Print class creates its writer for the Report
' folder under the startup path with a fixed CSV name, calls CreateCsv, and prints only when that
' returns True, passing the matching XML layout and the same CSV path to the inherited
' DoReportPrint. CreateCsv adds an "H1" header record before every 15 "D1" detail records. Header
' values come from the header data and from trailer row 0, and each detail record comes from one
' detail row. The two writers follow the same flow and differ only in which definition enums and
' columns they read.
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 再審査・審査決定内訳書一覧表印刷クラス
    ''' </summary>
    Public Class ReexaminationDecisionReportPrint : Inherits PrinterBase


        ''' <summary>
        ''' 再審査・審査決定内訳書一覧表印刷処理
        ''' </summary>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            ' The folder and file name given here must combine to the same CSV path passed to
            ' DoReportPrint below, since the writer writes to filePath plus fileName and the
            ' printer reads the full path.
            Dim rw As ReexaminationDecisionReportWrite = _
                     New ReexaminationDecisionReportWrite(Application.StartupPath + "\Report", "ReexaminationDecision.csv")
            ' CreateCsv returns False before calling Write when there are no detail rows, so an
            ' empty input prints nothing.
            If rw.CreateCsv(entity) = True Then
                DoReportPrint(Application.StartupPath + "\Report\ReexaminationDecision.xml", _
                              Application.StartupPath + "\Report\ReexaminationDecision.csv", 1, "l")
            End If
        End Sub
    End Class

    ''' <summary>
    ''' 再審査・審査決定内訳書一覧表作成クラス
    ''' </summary>
    Public Class ReexaminationDecisionReportWrite


        ''' <summary>
        ''' Folder and file name passed to the CsvWriter; they are set once by the constructor and
        ''' never changed afterwards.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        ''' <summary>
        ''' 再審査・審査決定内訳書一覧表用作成クラスのインスタンスを生成する
        ''' </summary>
        Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file

        End Sub


        ''' <summary>
        ''' 再審査・審査決定内訳書一覧表出力
        ''' </summary>
        Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean

            ' Records are added to this writer in order, and Write is called only after the loop
            ' has added every record.
            Dim csv As CsvWriter = New CsvWriter(filePath, fileName)


            ' iCount rises by one per detail row alongside i, so it always equals i and drives the
            ' page header placement.
            Dim iCount As Integer = 0

            ' Returning here skips both AddRecord and Write, and the Print caller then skips
            ' DoReportPrint.
            If splitData.GetDetailCount <= 0 Then
                Return False
            End If

            For i As Integer = 0 To splitData.GetDetailCount - 1

                ' A header is inserted before detail rows 0, 15, 30 and so on. For example, 32
                ' detail rows give headers before rows 0, 15 and 30, so the CSV holds 3 H1 and 32
                ' D1 records, 35 in all.
                If iCount Mod 15 = 0 Then

                    ' GetContent takes no row index, so every header inserted here carries
                    ' identical values.
                    csv.AddRecord(GetContent(splitData))
                End If

                ' Despite its name, GetReexaminationDecisionTrailers builds the "D1" detail record
                ' for row i, not a trailer.
                csv.AddRecord(GetReexaminationDecisionTrailers(i, splitData))
                iCount = iCount + 1
            Next

            csv.Write()
            Return True

        End Function

        ''' <summary>
        ''' 再審査・審査決定内訳書一覧表情報取得
        ''' </summary>
        Public Function GetReexaminationDecisionTrailers(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
            ' Columns are positional: "D1", then the insured and service fields, decision code,
            ' service code, claim and decision unit totals, and four breakdown unit values.
            ' Inserting or reordering an Add shifts every later column in the CSV. Unit values go
            ' through FourDigitComma formatting, and the service month goes through DateUtil.
            Dim detailRecord As ArrayList = New ArrayList


            detailRecord.Add("D1")
            '保険者番号
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsurerNo))
            '証記号番号
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsuranceNo))

            '証番号
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsuredNo))

            '被保険者氏名
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.InsuredName))

            'サービス年月
            detailRecord.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.ServiceYM)))

            'サービス種類コード
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.ServiceKindCode))

            '決定区分
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.DecisionCode))


            'サービスコード
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.CareServiceCode))

            '請求単位数
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.ClaimTotalUnitage), StringConverter.editMode.FourDigitComma))

            '決定単位数
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.DecisionTotalUnitage), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数1
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.DecisionUnitage1), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数2
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.DecisionUnitage2), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数3
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.DecisionUnitage3), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数4
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionDefinition.ReexaminationDecisionDetails.DecisionUnitage4), StringConverter.editMode.FourDigitComma))


            ' The closing empty column brings each D1 record to 16 columns, the same count as the
            ' H1 record built by GetContent.
            detailRecord.Add(String.Empty)

            Return detailRecord

        End Function


        ''' <summary>
        ''' 再審査・審査決定内訳書一覧表ヘッダー取得
        ''' </summary>
        Public Function GetContent(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList

            ' Header fields are read with GetHeaderData, while the seven count and unit totals are
            ' all read from trailer row 0, so only the first trailer row ever reaches the report.
            Dim content As ArrayList = New ArrayList

            ' Column order is "H1", creation month, group code, office code, payment receipt date,
            ' receipt number, kind code, then claim count, claim units, decision count, decision
            ' units and five breakdown units, 16 columns in all.
            content.Add("H1")

            'データ作成年月
            content.Add(StringConverter.ToDealYM(splitData.GetHeaderData(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.DataCreateYM)))

            'グループコード
            content.Add(splitData.GetHeaderData(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.GroupCode))

            '支所番号(事業所コード) 
            content.Add(splitData.GetHeaderData(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.OfficeCode))

            '支払受付使用年月
            content.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.PayReceiverYMD)))


            '鑑番号
            content.Add(splitData.GetHeaderData(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.ReceiptNumber))


            '種類コード
            content.Add(splitData.GetHeaderData(ReexaminationDecisionDefinition.ReexaminationDecisionHeaders.KindCode))

            'レコード件数 
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.ClaimNum), StringConverter.editMode.FourDigitComma))


            '請求単位数 
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.ClaimUnitage), StringConverter.editMode.FourDigitComma))

            '決定件数
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionNum), StringConverter.editMode.FourDigitComma))

            '決定単位数
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionUnitage), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数1
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionUnitage1), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数2
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionUnitage2), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数3
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionUnitage3), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数4
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionUnitage4), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数5
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionDefinition.ReexaminationDecisionTrailers.DecisionUnitage5), StringConverter.editMode.FourDigitComma))


            ' A new list is built on each call, so each header record that CreateCsv adds is a
            ' separate object.
            Return content

        End Function

    End Class

    ''' <summary>
    ''' 再審査・審査決定内訳書(総括票)一覧表印刷クラス
    ''' </summary>
    Public Class ReexaminationDecisionSOReportPrint : Inherits PrinterBase


        ''' <summary>
        ''' 再審査・審査決定内訳書(総括票)一覧表印刷処理
        ''' </summary>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            ' As in the detail report, this folder and CSV name must match the CSV path handed to
            ' DoReportPrint below.
            Dim rw As ReexaminationDecisionSOReportWrite = _
                     New ReexaminationDecisionSOReportWrite(Application.StartupPath + "\Report", "ReexaminationDecisionSO.csv")
            ' A False result means the input had no detail rows and no Write took place, so the
            ' summary print is skipped.
            If rw.CreateCsv(entity) = True Then
                DoReportPrint(Application.StartupPath + "\Report\ReexaminationDecisionSO.xml", _
                              Application.StartupPath + "\Report\ReexaminationDecisionSO.csv", 1, "l")
            End If
        End Sub
    End Class

    ''' <summary>
    ''' 再審査・審査決定内訳書(総括票)一覧表作成クラス
    ''' </summary>
    Public Class ReexaminationDecisionSOReportWrite


        ''' <summary>
        ''' Folder and file name used to construct the CsvWriter, set once in the constructor.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        ''' <summary>
        ''' 再審査・審査決定内訳書(総括票)一覧表用作成クラスのインスタンスを生成する
        ''' </summary>
        Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file

        End Sub


        ''' <summary>
        ''' 再審査・審査決定内訳書(総括票)一覧表出力
        ''' </summary>
        Public Function CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData) As Boolean

            Dim csv As CsvWriter = New CsvWriter(filePath, fileName)


            Dim iCount As Integer = 0

            ' An empty detail list returns False before any record is added or written.
            If splitData.GetDetailCount <= 0 Then
                Return False
            End If

            For i As Integer = 0 To splitData.GetDetailCount - 1

                ' The same 15-row paging as the detail writer applies: with 15 rows exactly, only
                ' one header is added, because iCount only reaches 0 in the range 0 to 14.
                If iCount Mod 15 = 0 Then

                    csv.AddRecord(GetContent(splitData))
                End If

                ' Each summary detail row becomes one "D1" record placed directly after any header
                ' inserted for it.
                csv.AddRecord(GetReexaminationDecisionTrailers(i, splitData))
                iCount = iCount + 1
            Next

            ' Write runs once after all header and detail records have been added.
            csv.Write()
            Return True

        End Function

        ''' <summary>
        ''' 再審査・審査決定内訳書(総括票)一覧表情報取得
        ''' </summary>
        Public Function GetReexaminationDecisionTrailers(ByVal row As Integer, ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
            ' This summary record differs from the detail writer's record. It reads the SO
            ' definition enums and carries a decision kind code and a breakdown count instead of
            ' decision and service codes. It also has three breakdown values instead of four.
            Dim detailRecord As ArrayList = New ArrayList

            ' Resulting layout: "D1", insurer number, two insurance numbers, name, service month,
            ' kind code, breakdown count, claim units, decision units, three breakdown values, and
            ' an empty column, 14 columns in all.
            detailRecord.Add("D1")
            '保険者番号
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.InsurerNo))
            '証記号番号
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.InsuranceNo))

            '証番号
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.InsuredNo))

            '被保険者氏名
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.InsuredName))

            'サービス年月
            detailRecord.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.ServiceYM)))


            '種類コード
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.DecisionKindCode))

            '内訳件数
            detailRecord.Add(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.DetailNum))


            '請求単位数 
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.ClaimTotalUnitage), StringConverter.editMode.FourDigitComma))

            '決定単位数
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.DecisionTotalUnitage), StringConverter.editMode.FourDigitComma))

            '決定内訳減点数1
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.DecisionUnitage1), StringConverter.editMode.FourDigitComma))

            '決定内訳減点数2
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.DecisionUnitage2), StringConverter.editMode.FourDigitComma))

            '決定内訳減点数3
            detailRecord.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReexaminationDecisionSODefinition.ReexaminationDecisionSODetails.DecisionUnitage3), StringConverter.editMode.FourDigitComma))


            ' The trailing empty column is positional, so removing it changes the column count the
            ' layout receives.
            detailRecord.Add(String.Empty)

            Return detailRecord

        End Function


        ''' <summary>
        ''' 再審査・審査決定内訳書(総括票)一覧表ヘッダー取得
        ''' </summary>
        Public Function GetContent(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList

            ' The summary header has no claim count, claim units or decision count. After the six
            ' header fields it takes decision units and five breakdown units from trailer row 0,
            ' giving 13 columns with the "H1" marker.
            Dim content As ArrayList = New ArrayList

            content.Add("H1")

            'データ作成年月
            content.Add(StringConverter.ToDealYM(splitData.GetHeaderData(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.DataCreateYM)))

            'グループコード
            content.Add(splitData.GetHeaderData(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.GroupCode))

            '支所番号(事業所コード) 
            content.Add(splitData.GetHeaderData(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.OfficeCode))

            '支払受付使用年月
            content.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.PayReceiverYMD)))


            '鑑番号
            content.Add(splitData.GetHeaderData(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.ReceiptNumber))


            '種類コード
            content.Add(splitData.GetHeaderData(ReexaminationDecisionSODefinition.ReexaminationDecisionSOHeaders.KindCode))

            '決定単位数
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers.DecisionUnitage), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数1
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers.DecisionUnitage1), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数2
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers.DecisionUnitage2), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数3
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers.DecisionUnitage3), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数4
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers.DecisionUnitage4), StringConverter.editMode.FourDigitComma))

            '決定内訳単位数5
            content.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetTrailerData(0, ReexaminationDecisionSODefinition.ReexaminationDecisionSOTrailers.DecisionUnitage5), StringConverter.editMode.FourDigitComma))


            ' Each call returns a fresh list that holds the same values for a given splitData.
            Return content

        End Function

    End Class
End Namespace
