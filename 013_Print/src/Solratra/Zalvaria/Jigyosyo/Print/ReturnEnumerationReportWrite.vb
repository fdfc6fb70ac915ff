' Builds the CSV data behind the return-receipt listing reports, prints the SO variant, and
' exposes a facade over the master and ledger singletons. ReturnEnumerationSOReportPrint creates a
' ReturnEnumerationSOReportWrite aimed at the Report folder under the startup path. It calls
' DoReportPrint only when CreateCsv returns True. Both writer classes share one pattern: the
' constructor stores folder and file name, and CreateCsv walks every detail row of a ReceiveData,
' emitting an H1 header record before each group of 12 rows and a D1 record per row, then writes
' everything in one call. SpecificDataController forwards lookups to shared master and ledger
' instances, filtering the result or choosing a code list by service month in a few cases.
Imports System.IO

Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.ReturnEnumerationDefinition
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.ReturnEnumerationSODefinition

Namespace Solratra.Zalvaria.Jigyosyo.Print
''' <summary>
''' 返戻受付一覧表出力クラス
''' </summary>
''' <remarks></remarks>
Public Class ReturnEnumerationReportWrite

    ''' <summary>出力ファイル作成用パス</summary>
    Private filePath As String
    
    ''' <summary>出力ファイル作成用ファイル名</summary>
    Private fileName As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="path"></param>
    ''' <param name="file"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal path As String, ByVal file As String)
        ' Only stores the target location. Nothing is opened here; CreateCsv builds its CsvWriter
        ' from these two values each time it runs.
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' レポート情報CSVを出力します
    ''' </summary>
    ''' <param name="splitData">精査結果分割出力データ</param>
    ''' <returns></returns>
    ''' <remarks>処理日　2017/06/09</remarks>
    Public Function CreateCsv(ByVal splitData As ReceiveData) As Boolean

        'CsvWriterの設定
        Dim writer As New CsvWriter(filePath, fileName)

        ' Counts D1 records added so far. Its remainder against readDataMaxCount decides where a
        ' header record is inserted.
        Dim detailCount As Integer = 0      'レコード件数
        ' Read once from row 0 and then applied to every row, so GetDetail picks the same column
        ' layout for the whole file.
        Dim detailDataCount As Integer      '1レコードの項目数
        ' Number of detail rows that share one header record.
        Dim readDataMaxCount As Integer

        ' An empty input returns False before writer.Write runs. The print caller relies on this
        ' result to skip printing.
        If splitData.GetDetailCount <= 0 Then
            Return False
        End If
        '1レコード分のデータ数を取得
        detailDataCount = splitData.GetDetailDataCount(0)
        ' Each H1 header is followed by at most 12 D1 records.
        readDataMaxCount = 12

        ' Example: with 25 detail rows, headers go before rows 0, 12 and 24. That gives 3 H1
        ' records plus 25 D1 records, 28 records in all, in that order.
        For i As Integer = 0 To splitData.GetDetailCount - 1
            'ヘッダーでの読み込みは12行ごとなので余りが0の時にヘッダーをセット
            If detailCount Mod readDataMaxCount = 0 Then
                'ヘッダー部
                writer.AddRecord(GetHead(splitData))
            End If
            '明細部
            writer.AddRecord(GetDetail(i, splitData, detailDataCount))
            ' Always equals i here. It is incremented after the record is added so that the next
            ' iteration's modulo test sees the updated count.
            detailCount += 1
        Next

        'csvの書き込み(警告の出力)
        writer.Write()
        ' True is reached only after Write returns. Any exception thrown while writing propagates
        ' to the caller instead of producing False.
        Return True
    End Function

    ''' <summary>
    ''' ヘッダー部分のレコードを取得します
    ''' </summary>
    ''' <param name="splitData"></param>
    ''' <returns></returns>
    ''' <remarks>処理日　2017/06/09</remarks>
    Public Function GetHead(ByVal splitData As ReceiveData) As ArrayList
        ' Builds the header record from header data only, so every repeated H1 record in one file
        ' carries identical values. Field order is H1, insurer number, insurer name, examination
        ' month, treatment limit, return count.
        Dim output As New ArrayList
        output.Add("H1")
        '明細部
        output.Add(splitData.GetHeaderData(ReturnEnumerationHeaders.InsurerNumber))
        output.Add(splitData.GetHeaderData(ReturnEnumerationHeaders.InsurerName))
        ' The examination year-month is reformatted by StringConverter.ToExaminationYM rather than
        ' written raw.
        output.Add(StringConverter.ToExaminationYM(splitData.GetHeaderData(ReturnEnumerationHeaders.ExaminationYearMonth)))
        ' The treatment-limit value goes through DateUtil.ToJapaneseDate before output.
        output.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(ReturnEnumerationHeaders.LimitOfTreatmentYM)))
        ' The return count is copied as stored, with no conversion.
        output.Add(splitData.GetHeaderData(ReturnEnumerationHeaders.ReturnCount))

        Return output
    End Function

    ''' <summary>
    ''' 明細部分のレコードを取得します
    ''' </summary>
    ''' <param name="row">行番号</param>
    ''' <param name="splitData">精査結果分割出力データ</param>
    ''' <param name="detailDataCount">１レコードの項目数</param>
    ''' <returns></returns>
    ''' <remarks>処理日　2017/06/09</remarks>
    Public Function GetDetail(ByVal row As Integer, ByVal splitData As ReceiveData, ByVal detailDataCount As Integer) As ArrayList
        ' Builds one D1 record for the given row. Both branches below add five fields, so every
        ' record has 13 columns whichever layout is chosen.
        Dim output As New ArrayList
        Dim examYearMonth As String

        output.Add("D1")
        output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.Number))
        output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.ClientName))
        output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.InsuredNo))
        output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.BirthdayEra))    'W002-004 Mod
        output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.BirthDay))       'W002-004 Mod
        ' The service year-month is converted with DateUtil.ToJapaneseAlphabeticalMonth.
        ' Neighbouring fields are copied as stored.
        output.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, ReturnEnumerationDetails.ServiceYearMonth)))
        output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.FixedCount))                                           'W002-001 ADD

        examYearMonth = splitData.GetHeaderData(ReturnEnumerationHeaders.ExaminationYearMonth)
        ' The item count per source record selects the layout. With 15 or fewer items, an empty
        ' string stands in for the continuation-division column. With 16 or more, the real
        ' ContinuationDivision value fills that position. Either way, later columns stay at the
        ' same index.
        If detailDataCount <= 15 Then
            '学習ソフト(86か84)の場合
            output.Add(String.Empty) ' W001-001 2018/4/1
            ' Return material 1 passes through ToCommaEditSpaceToSpace in ZERO_TO_SPACE mode.
            ' Materials 2 and 3 and the memo are copied as stored.
            output.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReturnEnumerationDetails.ReturnMaterial1), StringConverter.editMode.ZERO_TO_SPACE))
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.ReturnMaterial2))
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.ReturnMaterial3))
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.Memo))
        Else
            '63の場合
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.ContinuationDivision))
            ' Same conversion and same trailing fields as the other branch. Only the ninth column
            ' differs between the two layouts.
            output.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReturnEnumerationDetails.ReturnMaterial1), StringConverter.editMode.ZERO_TO_SPACE))
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.ReturnMaterial2))
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.ReturnMaterial3))
            output.Add(splitData.GetDetailData(row, ReturnEnumerationDetails.Memo))
        End If

        ' Returned as an untyped ArrayList, which CreateCsv hands straight to CsvWriter.AddRecord.
        Return output
    End Function

End Class
''' <summary>
''' 返戻受付一覧表出力クラス
''' </summary>
''' <remarks></remarks>
Public Class ReturnEnumerationSOReportPrint
    Inherits PrinterBase
    ''' <summary>
    ''' 返戻受付一覧表（SO入力）のレポート印刷を行います
    ''' </summary>
    ''' <param name="entity">対象一覧データ</param>
    ''' <remarks>2017/06/02</remarks>
    Public Sub Print(ByVal entity As ReceiveData)

        ' The CSV goes to ReturnEnumerationSO.csv in the Report folder under the application's
        ' startup path. The path given to DoReportPrint below must name the same file.
        Dim report As New ReturnEnumerationSOReportWrite(Windows.Forms.Application.StartupPath & "\Report", _
                                                         "ReturnEnumerationSO.csv")

        ' CreateCsv returns False when there are no detail rows. In that case nothing is printed.
        If report.CreateCsv(entity) Then
            ' Pairs the ReturnEnumerationSO.xml layout with the CSV just written. The remaining
            ' arguments 1 and "l" are passed to DoReportPrint unchanged.
            DoReportPrint(Windows.Forms.Application.StartupPath & "\Report\ReturnEnumerationSO.xml", _
                          Windows.Forms.Application.StartupPath & "\Report\ReturnEnumerationSO.csv", _
                          1, "l")
        End If
    End Sub

End Class
''' <summary>
''' 返戻受付一覧表出力クラス
''' </summary>
''' <remarks></remarks>
Public Class ReturnEnumerationSOReportWrite

    ''' <summary>出力ファイル作成用パス</summary>
    Private filePath As String

    ''' <summary>出力ファイル作成用ファイル名</summary>
    Private fileName As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="path"></param>
    ''' <param name="file"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal path As String, ByVal file As String)
        ' Only stores the target location. CreateCsv opens its CsvWriter with these values.
        filePath = path
        fileName = file
    End Sub


    ''' <summary>
    ''' 返戻受付一覧表（SO入力）の情報CSVを出力します
    ''' </summary>
    ''' <param name="splitData">精査結果分割出力データ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CreateCsv(ByVal splitData As ReceiveData) As Boolean
        'CsvWriterの設定
        Dim writer As New CsvWriter(filePath, fileName)

        ' Counts D1 records added so far. The modulo test in the loop uses it to place headers.
        Dim detailCount As Integer = 0      'レコード件数
        Dim detailDataCount As Integer      '1レコードの項目数
        Dim readDataMaxCount As Integer     '読み込み最大数

        ' No detail rows means False is returned before writer.Write is called. The print caller
        ' then skips DoReportPrint.
        If splitData.GetDetailCount <= 0 Then
            Return False
        End If
        '1レコード分のデータ数を取得
        detailDataCount = splitData.GetDetailDataCount(0)
        ' Twelve detail rows per header group, the same grouping as ReturnEnumerationReportWrite.
        readDataMaxCount = 12

        ' Example: 12 rows produce one H1 followed by 12 D1 records. A 13th row adds a second H1
        ' before its D1.
        For i As Integer = 0 To splitData.GetDetailCount - 1
            'ヘッダーでの読み込みは12行ごとなので余りが0の時にヘッダーをセット
            If detailCount Mod readDataMaxCount = 0 Then
                'ヘッダー部
                writer.AddRecord(GetHead(splitData))
            End If
            '明細部
            writer.AddRecord(GetDetail(i, splitData, detailDataCount))
            ' Advanced after the detail is added, so the header test on the next pass sees the new
            ' count.
            detailCount += 1
        Next

        'csvの書き込み(警告の出力)
        writer.Write()
        ' True means every record was added and Write returned without an exception.
        Return True
    End Function

    ''' <summary>
    ''' ヘッダー部分のレコードを取得します
    ''' </summary>
    ''' <param name="splitData"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHead(ByVal splitData As ReceiveData) As ArrayList
        ' Same header field order as ReturnEnumerationReportWrite.GetHead, but indexed by the SO
        ' header enumeration.
        Dim output As New ArrayList
        output.Add("H1")
        '明細部
        output.Add(splitData.GetHeaderData(ReturnEnumerationSOHeaders.InsurerNumber))
        output.Add(splitData.GetHeaderData(ReturnEnumerationSOHeaders.InsurerName))
        output.Add(StringConverter.ToExaminationYM(splitData.GetHeaderData(ReturnEnumerationSOHeaders.ExaminationYearMonth)))
        output.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(ReturnEnumerationSOHeaders.LimitOfTreatmentYM)))
        output.Add(splitData.GetHeaderData(ReturnEnumerationSOHeaders.ReturnCount))

        Return output
    End Function

    ''' <summary>
    ''' 明細部分のレコードを取得します
    ''' </summary>
    ''' <param name="row">行番号</param>
    ''' <param name="splitData">精査結果分割出力データ</param>
    ''' <param name="detailDataCount">１レコードの項目数</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDetail(ByVal row As Integer, ByVal splitData As ReceiveData, ByVal detailDataCount As Integer) As ArrayList
        ' The layout here is fixed at 13 fields and always includes the continuation division.
        ' Unlike the other writer, no column varies with detailDataCount.
        Dim output As New ArrayList

        output.Add("D1")
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.Number))                                        'No
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.ClientName))                                    '利用者名
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.InsuredNo))                                     '被保険者番号
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.BirthdayEra))                                   '生年月日元号  W002-004 Mod
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.BirthDay))                                      '生年月日      W002-004 Mod
        output.Add(DateUtil.ToJapaneseAlphabeticalMonth(splitData.GetDetailData(row, ReturnEnumerationSODetails.ServiceYearMonth)))    'サービス年月
        ' Reads the Count item, where the other writer reads FixedCount at this position.
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.Count))                                         '回数
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.ContinuationDivision))
        ' Return material 1 passes through ToCommaEditSpaceToSpace in ZERO_TO_SPACE mode, matching
        ' the other writer.
        output.Add(StringConverter.ToCommaEditSpaceToSpace(splitData.GetDetailData(row, ReturnEnumerationSODetails.ReturnMaterial1), StringConverter.editMode.ZERO_TO_SPACE))   '返戻理由
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.ReturnMaterial2))                               '返戻資材
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.ReturnMaterial3))                               '返戻資材
        output.Add(splitData.GetDetailData(row, ReturnEnumerationSODetails.Memo))                                          'メモ
        Return output
    End Function
End Class
''' <summary>
''' 事業所で使用する特殊マスタークラスを集約
''' </summary>
''' <remarks></remarks>
Public Class SpecificDataController

    ''' <summary>
    ''' サービスを読込み済みを返す処理(拡張用)
    ''' </summary>
    ''' <returns>(True:読込済み、False:読込めてない)</returns>
    ''' <remarks>任意処理</remarks>
    Public Function ServiceMasterIsLoaded() As Boolean

        ' Reports the service master singleton's IsLoaded flag. IsLoadedServiceMaster returns the
        ' same value.
        Return Master.ServiceMaster.GetInstance.IsLoaded

    End Function
    ''' <summary>
    ''' サービス種類コードとサービス提供年月からサービス単価マスターの単価情報を取得する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <returns>サービス単価マスタのリスト(IList)</returns>
    ''' <remarks>2012/01/19</remarks>
    Public Function GetUnitPrices(ByVal serviceKindCode As String, ByVal serviceYmm As String) As System.Collections.IList

        ' Fetches every unit price for the kind code and month from the unit-price master
        ' singleton.
        Dim serviceUnitPrices As System.Collections.IList _
            = ControlMaster.ServiceUnitPriceMaster.GetInstance.GetUnitPrices(serviceKindCode, serviceYmm)
        Dim returnServiceUnitPrices As System.Collections.IList = New ArrayList

        ' Walks the list from the end, so kept entries come out in reverse of the master order.
        ' Example: master order A(area 1), B(area 6), C(area 2) yields C, A.
        For i As Integer = serviceUnitPrices.Count - 1 To 0 Step -1
            Dim serviceUnitPriceTo As ControlMaster.TO.ServiceUnitPrice = serviceUnitPrices(i)
            'エリア種別6(指定なし)の単価が存在するため削除
            If Not serviceUnitPriceTo.GetAreaType.Equals("6") Then
                returnServiceUnitPrices.Add(serviceUnitPriceTo)
            End If
        Next


        ' A new ArrayList is returned, so the caller adding or removing items does not change the
        ' list obtained from the master.
        Return returnServiceUnitPrices

    End Function
    ''' <summary>
    ''' 事業所の有効なサービス種類マスタの取得(スタイル番号より)
    ''' </summary>
    ''' <param name="serviceYmm">サービス年月</param>
    ''' <param name="style">スタイル番号</param>
    ''' <returns>事業所サービスリスト</returns>
    ''' <remarks></remarks>
    ''' <history>W001-000 2016/07/06 </history>
    Public Function GetOfficeServices(ByVal serviceYmm As String, ByVal style As String) As System.Collections.IList

        ' Resolves the login office through the office ledger singleton on every call, then asks
        ' that office for its services by month and style.
        Dim office = Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice

        Return office.GetOfficeServices(serviceYmm, style)

    End Function
    ''' <summary>
    ''' サービス種類コードとサービス提供年月から事業所サービスを取得する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <returns>事業所サービス</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As Ledger.MOffice.TO.OfficeService
        ' Lookup is delegated to the login office, so results depend on which office is currently
        ' logged in.
        Dim office = Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice
        Return office.GetOfficeService(serviceKindCode, serviceYmm)
    End Function
    ''' <summary>
    ''' サービスコード(サービス種類コード＋サービス項目コード)からサービスマスタ内容を取得する(請求情報とは別にセットする)
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>種類コード、項目コードが一致したサービスマスタ情報</returns>
    ''' <remarks>2012/03/13</remarks>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Master.TO.CareService
        ' Delegates to the service master's invoice lookup keyed by kind code, item code and
        ' year-month.
        Return Master.ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
    End Function
    ''' <summary>
    '''   食費負担額リストの取得
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>食費負担額リスト(IList)</returns>
    ''' <remarks></remarks>
    Public Function GetFoodResidentCosts(ByVal serviceKindCode As String, ByVal yyyymm As String) As System.Collections.IList

        ' Appends "01" to the year-month, turning a six-character yyyymm into an eight-character
        ' yyyymmdd value for the first day of that month before querying.
        Return Master.ServiceMaster.GetInstance.GetFoodResidentCosts(serviceKindCode, yyyymm & "01")

    End Function

    ''' <summary>
    ''' 事業所サービス情報ページ表示用のサービス項目マスタ(検索情報で絞り込み)
    ''' </summary>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <param name="serviceKind">サービス種類情報</param>
    ''' <param name="searchCondition">基本検索情報</param>
    ''' <param name="optionSearchCondition">任意情報</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCareServices(ByVal yyyymm As String, _
                                   ByVal serviceKind As Master.TO.ServiceKind, _
                                   ByVal searchCondition As Master.TO.ServiceMasterSearchCondition, _
                                   ByVal optionSearchCondition As Master.TO.ServiceMasterOptionSearchCondition) As System.Collections.IList


        ' All four search arguments are forwarded unchanged to the service master.
        Return Master.ServiceMaster.GetInstance.GetCareServiceMaster(yyyymm, serviceKind, searchCondition, optionSearchCondition)

    End Function

    ''' <summary>
    ''' 医療系のサービスマスタを取得
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMedicalServiceMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As System.Collections.IList

        ' Delegates to the medical care master singleton, keyed by kind code and year-month.
        Return Master.MedicalCareMaster.GetInstance.GetMedicalCareMaster(serviceKindCode, yyyymm)

    End Function
    ''' <summary>
    ''' 要介護状態区分リストの取得
    ''' </summary>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>要介護状態区分リスト</returns>
    ''' <remarks>W001-000 2016/07/05 </remarks>
    Public Function GetCareStates(ByVal yyyymm As String) As System.Collections.IList
        ' Returns the care-state list from the code-name master singleton.
        Return ControlMaster.CodeNameMaster.GetInstance.GetFrom1804CareStates()
    End Function
    ''' <summary>
    ''' 不足コードリスト取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLackStandards() As System.Collections.IList
        ' Returns the shortfall code list from the code-name master without filtering.
        Return ControlMaster.CodeNameMaster.GetInstance.GetLackStandards
    End Function

    ''' <summary>
    ''' サービス種類クラスの取得（サービス種類コードとサービス提供年月より取得する）
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>サービス種類クラス</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Master.TO.ServiceKind

        ' This overload resolves the kind from code and month alone. The overload below also takes
        ' a style number.
        Return Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)

    End Function
    ''' <summary>
    ''' サービス種類クラスの取得（サービス種類コードとサービス提供年月より取得する）
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>サービス種類クラス</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As Master.TO.ServiceKind

        ' Same lookup narrowed by style number.
        Return Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm, styleNo)

    End Function

    ''' <summary>
    ''' 利用者一覧表の出力順リストの取得（CodeNameのリスト）
    ''' </summary>
    ''' <returns>利用者一覧表出力順マスタリスト(IList)</returns>
    ''' <remarks></remarks>
    Public Function GetUserListSorts() As System.Collections.IList
        Return ControlMaster.CodeNameMaster.GetInstance.GetUserListSorts
    End Function
    ''' <summary>
    ''' 年月で対象の請求書印刷年月を取得する
    ''' </summary>
    ''' <param name="yyyymm">サービス年月</param>
    ''' <returns>清掃書印刷年月リストIList</returns>
    ''' <remarks></remarks>
    Public Function GetAvailableStyleInfo(ByVal yyyymm As String) As System.Collections.IList
        ' The available invoice style information comes from the login office for the given month.
        Return Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice().GetAvailableInvoiceStyleInfo(yyyymm)
    End Function
    ''' <summary>
    ''' 利用者の請求情報用の中止理由マスタ取得
    ''' </summary>
    ''' <returns>中止理由マスタリストIList</returns>
    ''' <remarks>W002-002 Mod 2016/03/24</remarks>
    Public Function GetCancelReasonList(yyyymm As String) As System.Collections.IList
        ' CInt requires a numeric year-month; a non-numeric string throws. A value below 200604
        ' selects the 1803 cancel-reason list, and 200604 or later selects the current list.
        If CInt(yyyymm) < 200604 Then
            Return ControlMaster.CodeNameMaster.GetInstance.Get1803CancelReasons()
        End If
        Return ControlMaster.CodeNameMaster.GetInstance.GetCancelReasons()

    End Function

    ''' <summary>
    ''' 転帰リストの取得
    ''' </summary>
    ''' <returns>転帰リスト</returns>
    ''' <remarks>2012/02/28</remarks>
    ''' <history>W002-002 Mod 2016/03/24</history>
    Public Function GetAfterSituations(yyyymm As String) As System.Collections.IList
        ' Same month rule as GetCancelReasonList. Below 200604 uses the 1803 after-situation list,
        ' otherwise the current one.
        If CInt(yyyymm) < 200604 Then
            Return ControlMaster.CodeNameMaster.GetInstance.Get1803AfterSituations()
        End If

        Return ControlMaster.CodeNameMaster.GetInstance.GetAfterSituations()

    End Function

    ''' <summary>
    '''   公費コードに対する公費マスタの情報を解約時点の情報として取得する
    ''' </summary>
    ''' <param name="lawNo">公費コード</param>
    ''' <param name="serviceMonth">対象サービス月</param>
    ''' <returns>公費マスタ(TO)</returns>
    ''' <remarks></remarks>
    Public Function GetPublicExpense(ByVal lawNo As String, ByVal serviceMonth As String) As Master.TO.PublicExpense
        ' Takes the public expense master singleton and returns whatever entry it finds for the
        ' law number and service month.
        Dim expenseMaster As Master.PublicExpenseMaster = Master.PublicExpenseMaster.GetInstance
        Return expenseMaster.GetPublicExpense(lawNo, serviceMonth)
    End Function


    ''' <summary>
    ''' 必要時間マスタ内容を取得する(CodeNameまで利用)
    ''' </summary>
    ''' <returns>優先マスタ内容</returns>
    ''' <remarks>2012/02/13</remarks>
    Public Function GetRequiredTimes() As System.Collections.IList
        ' Returns the required-time list from the code-name master as-is.
        Return ControlMaster.CodeNameMaster.GetInstance.GetRequiredTimes
    End Function

    ''' <summary>
    ''' 医療制度マスタの取得(サービスコードでグルーピング)
    ''' </summary>
    ''' <returns>医療制度マスタ(IList)</returns>
    ''' <remarks></remarks>
    Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, _
                                   ByVal yyyymm As String) As Master.TO.MedicalCare
        ' Delegates to the medical care master's invoice lookup keyed by kind code, item code and
        ' year-month.
        Return Master.MedicalCareMaster.GetInstance.GetInvoiceMedicalCare(serviceKindCode, serviceItemCode, yyyymm)
    End Function
    ''' <summary>
    ''' 種類コードから同じ種類コードのサービスマスタが存在するか確認する
    ''' </summary>
    ''' <param name="styleNo">対象のスタイル番号</param>
    ''' <param name="yyyymm">対象のサービス提供年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function IsExistServiceMaster(ByVal styleNo As String, ByVal yyyymm As String) As Boolean

        ' Lists the login office's services for the month and style. Those services are the only
        ' kinds checked below.
        Dim officeServices As System.Collections.IList _
            = Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(yyyymm, styleNo)

        ' Stops at the first office service whose kind has a positive count in the service master.
        ' An empty office service list returns False.
        For Each officeService As Ledger.MOffice.TO.OfficeService In officeServices
            If Master.ServiceMaster.GetInstance.GetCountOfService(yyyymm, officeService.GetServiceKindCode) > 0 Then
                Return True
            End If
        Next

        Return False

    End Function

    ''' <summary>
    ''' 利用者一覧表の期間の表記方法マスタの取得（codeをキーに検索）
    ''' </summary>
    ''' <param name="code">期間の表記方法コード</param>
    ''' <returns>利用者一覧表の期間の表記方法マスタ</returns>
    ''' <remarks></remarks>
    Public Function GetCalcPriods(ByVal code As String) As ControlMaster.TO.CodeName

        Dim codeNames As System.Collections.IList = ControlMaster.CodeNameMaster.GetInstance.GetCalcPriods()

        ' Linear search of the period-notation list. The first exact, case-sensitive code match
        ' wins, and Nothing is returned when no code matches.
        For Each codeName As ControlMaster.TO.CodeName In codeNames
            If codeName.GetCode.Equals(code) Then
                Return codeName
            End If
        Next

        Return Nothing

    End Function
    ''' <summary>
    ''' スタイル番号とサービス提供年月から認定番号マスタを取得する
    ''' </summary>
    ''' <param name="styleNo">スタイル番号</param>
    ''' <param name="yyyymm">サービス提供年月</param>
    ''' <returns>認定番号マスタ</returns>
    ''' <remarks>W001-000 2016/07/05 サービス年月でスタイル情報参照に対応</remarks>
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As ControlMaster.TO.IdentificationNo

        ' Delegates to the identification number master, keyed by style number and year-month.
        Return ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)

    End Function
    ''' <summary>
    ''' ログイン事業所を取得します
    ''' </summary>
    ''' <returns>Office</returns>
    ''' <remarks></remarks>
    Public Function GetLoginOffice() As Ledger.MOffice.TO.Office

        ' Returns the office ledger's current login office.
        Return Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice

    End Function

    ''' <summary>
    ''' 事業所種別マスタの取得（サービス種類コードから該当の事業所種別マスタを取得）
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>事業所種別マスタリスト(IList)</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeTypes(serviceKindCode As String, yyyymmdd As String) As System.Collections.IList

        ' Office types come from the service code search type master for the kind code and date.
        Return ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetOfficeTypes(serviceKindCode, yyyymmdd)

    End Function

    ''' <summary>
    ''' 事業所種別マスタから割当区分マスタの取得
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所種別コード</param>
    ''' <returns>割当区分マスタリスト(IList)</returns>
    ''' <remarks></remarks>
    Public Function GetAllocationTypes(serviceKindCode As String, officeTypeCode As String, yyyymmdd As String) As System.Collections.IList

        ' Allocation types are narrowed by both kind code and office type code, plus the date.
        Return ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetAllocationTypes(serviceKindCode, officeTypeCode, yyyymmdd)

    End Function
    ''' <summary>
    ''' 事業所種別マスタから夜間対応型訪問介護　訪問区分マスタの取得
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="officeTypeCode">事業所種別コード</param>
    ''' <returns>夜間対応型訪問介護　訪問区分マスタリスト(IList)</returns>
    ''' <remarks></remarks>
    Public Function GetNightWorkBases(serviceKindCode As String, officeTypeCode As String, yyyymmdd As String) As System.Collections.IList

        ' Night visit bases use the same three keys as GetAllocationTypes.
        Return ControlMaster.ServiceCodeSearchTypeMaster.GetInstance.GetNightWorkBases(serviceKindCode, officeTypeCode, yyyymmdd)

    End Function

    ''' <summary>
    ''' 保険者情報のうち最も年月の新しいもの
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRecentInsurances() As System.Collections.IList

        ' Delegates to the insurance ledger singleton.
        Return Ledger.MInsurance.InsuranceLedger.GetInstance.GetRecentInsurances()

    End Function
    ''' <summary>
    ''' サービスを読込み済みを返す処理(拡張用)
    ''' </summary>
    ''' <returns>(True:読込済み、False:読込めてない)</returns>
    ''' <remarks>任意処理</remarks>
    Public Function IsLoadedServiceMaster() As Boolean

        ' Identical result to ServiceMasterIsLoaded; both read the same singleton flag.
        Return Master.ServiceMaster.GetInstance.IsLoaded

    End Function

    ''' <summary>
    ''' 多種のサービス種類コードより指定サービス種類の外部関連するサービス種類の一覧取得
    ''' </summary>
    ''' <param name="serviceKindCode">外部関連しているのかを調べたいサービス種類コード</param>
    ''' <returns>指定サービス種類に外部関連するサービス種類一覧を返します。</returns>
    ''' <remarks></remarks>
    Public Function GetExternalServiceKinds(ByVal serviceKindCode As String) As System.Collections.IList

        ' Returns the service kinds the service kind master links to the given code.
        Return Master.ServiceKindMaster.GetInstance.GetExternalServiceKinds(serviceKindCode)

    End Function
End Class
''' <summary>
''' 現況報告書情報（ケアプラン、認定結果、利用者基本）の印刷を行う
''' </summary>
''' <remarks></remarks>
Public Class SpecificReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' 現況報告書情報（ケアプラン、認定結果、利用者基本）の印刷を行う
    ''' </summary>
    ''' <param name="iSumPage">一覧総ページ数</param>
    ''' <param name="entity">コントロールの設定を行う前のTOクラスのリスト</param>
    ''' <remarks></remarks>
    ''' <history>W001-000 2016/12/05 </history>
    Public Sub Print(ByVal iSumPage As Integer, ByVal entity As System.Collections.IList)

        ' Removes any Specific.csv left in the Report folder before the new one is created, so
        ' only this run's data is present there.
        If System.IO.File.Exists(Windows.Forms.Application.StartupPath & "\Report\Specific.csv") Then
            System.IO.File.Delete(Windows.Forms.Application.StartupPath & "\Report\Specific.csv")
        End If

        ' Targets the same folder and file name that were just cleared.
        Dim report As New SpecificReportWrite(Windows.Forms.Application.StartupPath & "\Report", _
                                             "Specific.csv")
        ' Passes the total page count and the list of entities to SpecificReportWrite.CreateCsv.
        report.CreateCsv(iSumPage, entity)

    End Sub
End Class
End Namespace
