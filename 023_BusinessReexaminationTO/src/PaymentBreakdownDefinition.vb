Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 給付費内訳書の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record. The file carries three trailer records, read in
''' order as trailer rows 0, 1 and 2 with PaymentBreakdownTrailers1, 2 and 3.
''' </summary>
Public Class PaymentBreakdownDefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        evlOfficeId = 4 '事業者名
        evlOfficeNo = 5 '事業所名称
        ayear = 6 '年月
        billingDate = 7 '請求年月日
        evlInsNo = 8 '証番号
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownDetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        serviceDivCode = 4 '事業所
        ayear = 5 '年月
        benefitRate = 6 '給付率
        serviceUnit = 7 '単位数
        unitPrice = 8 '１単位あたりの単価
        servicePrice = 9 '単価
        insTotalUnit = 10 '（保険対象）合計単位数
        insTotalPrice = 11 '（保険対象）給付対象額
        insPublicExpense = 12 '（保険対象）公費
        prices = 13 '（保険対象）給付額
        grantable = 14 '（保険対象）助成額
        nonInsGivenAmount = 15 '（保険対象）給付額（保険給付（償還払い））
    End Enum

    ''' <summary>
    ''' トレーラー1(他制度からの上乗せ)列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownTrailers1
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        udConsumTaxUnit = 4 '(他制度からの上乗せ）消費税額（公費）
        udPriority1 = 5 '(他制度からの上乗せ）優先順位金額（1）
        udPriority2 = 6 '(他制度からの上乗せ）優先順位金額（2）
        udPriority3 = 7 '(他制度からの上乗せ）優先順位金額（3）
        udPriority4 = 8 '(他制度からの上乗せ）優先順位金額（4）
        udPriority5 = 9 '(他制度からの上乗せ）優先順位金額（5）
        udPriority6 = 10 '(他制度からの上乗せ）優先順位金額（6）
        udPriority7 = 11 '(他制度からの上乗せ）優先順位金額（7）
        udPriority8 = 12 '(他制度からの上乗せ）優先順位金額（8）
    End Enum

    ''' <summary>
    ''' トレーラー2(地方単独医療 給付額・還付額)列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownTrailers2
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        udPriority9 = 4 '(他制度からの上乗せ）優先順位金額（9）
        udPriority10 = 5 '(他制度からの上乗せ）優先順位金額（10）
        udSupporting1 = 6 '(合計／地方単独医療）給付対象額（1：被扶養者）
        udSupporting2 = 7 '(合計／地方単独医療）給付額（2：被扶養者）
        udNoSupporting1 = 8 '(合計／地方単独医療）給付対象額（1：非被扶養者）
        udNoSupporting2 = 9 '(合計／地方単独医療）給付額（2：非被扶養者）
        udTotalGivenDividend = 10 '(合計／地方単独医療）還付額（調整分）（合計）
        udGivenDividend1 = 11 '(合計／地方単独医療）還付額（調整分）(1：被扶養)
        udGivenDividend2 = 12 '(合計／地方単独医療）還付額（調整分）(2：非被扶養)
    End Enum

    ''' <summary>
    ''' トレーラー3(地方単独医療 請求額・集計)列挙定義
    ''' </summary>
    Public Enum PaymentBreakdownTrailers3
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        udBillingTypeTotal1 = 4 '(合計／地方単独医療）請求額（1：被扶養者）
        udBillingTypeTotal2 = 5 '(合計／地方単独医療）請求額（2：被扶養者）
        udBillingTypeNoTotal1 = 6 '(合計／地方単独医療）請求額（1：非被扶養者）
        udBillingTypeNoTotal2 = 7 '(合計／地方単独医療）請求額（2：非被扶養者）
        udRecived = 8 '基金より受領済額
        udTotWorks = 9 '請求内訳書総数
        udCareServiceUnitPrice = 10 'サービス単価等集計対象数
        udReserve1 = 11 '予備1
        udReserve2 = 12 '予備2
    End Enum

End Class
End Namespace
