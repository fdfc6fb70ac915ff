Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 給付費内訳書(SO)の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record. The three trailer records (前月処理済, 今月対象,
''' 次回処理予定) are read in order as trailer rows 0, 1 and 2.
''' </summary>
Public Class PaymentBreakdownSODefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownSOHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ibEntityCode = 4 '請求事業所番号
        ibOfficeName = 5 '請求事業所名
        ibClaimMonth = 6 '審査年月
        ibCreateDate = 7 '作成日
        ibInsurerName = 8 '保険者名
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownSODetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ibReceiptNo = 4 'レセプト番号
        ibConductYear = 5 '行為年月
        ibReceiptTotalCount = 6 'レセプト件数
        ibCostTotal = 7 '費用額
        ibTranceCost = 8 '請求額
        ibCopayTotal = 9 '負担額
        ibSelfPayTotal = 10 '自己負担額
        ibPaymentTotal = 11 '支払額
    End Enum

    ''' <summary>
    ''' トレーラー1(前月処理済)列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownSOTrailers1
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ibLastMonthReceipt = 4 '前月処理済レセプト件数
        ibLastMonthMedical = 5 '前月処理済請求額
        ibLastMonthCopay = 6 '前月処理済負担額
        ibLastMonthSelfPay = 7 '前月処理済自己負担額
        ibLastMonthPayment = 8 '前月処理済支払額
    End Enum

    ''' <summary>
    ''' トレーラー2(今月対象)列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownSOTrailers2
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ibTargetReceipt = 4 '今月対象レセプト件数
        ibTargetMedical = 5 '今月対象請求額
        ibTargetCopay = 6 '今月対象負担額
        ibTargetSelfPay = 7 '今月対象自己負担額
        ibTargetPayment = 8 '今月対象支払額
    End Enum

    ''' <summary>
    ''' トレーラー3(次回処理予定)列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownSOTrailers3
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ibNextReceipt = 4 '次回処理予定レセプト件数
        ibNextMedical = 5 '次回処理予定請求額
        ibNextCopay = 6 '次回処理予定負担額
        ibNextSelfPay = 7 '次回処理予定自己負担額
        ibNextPayment = 8 '次回処理予定支払額
    End Enum

End Class
End Namespace
