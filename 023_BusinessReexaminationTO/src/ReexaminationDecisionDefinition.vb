Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 再審査・審査決定内訳書一覧表の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record; each record numbers its own items from 4 on.
''' </summary>
Public Class ReexaminationDecisionDefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum ReexaminationDecisionHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        DataCreateYM = 4 'データ作成年月
        GroupCode = 5 'グループコード
        OfficeCode = 6 '支所番号(事業所コード)
        PayReceiverYMD = 7 '支払受付使用年月
        ReceiptNumber = 8 '鑑番号
        KindCode = 9 '種類コード
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum ReexaminationDecisionDetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        InsurerNo = 4 '保険者番号
        InsuranceNo = 5 '証記号番号
        InsuredNo = 6 '証番号
        InsuredName = 7 '被保険者氏名
        ServiceYM = 8 'サービス年月
        ServiceKindCode = 9 'サービス種類コード
        DecisionCode = 10 '決定区分
        CareServiceCode = 11 'サービスコード
        ClaimTotalUnitage = 12 '請求単位数
        DecisionTotalUnitage = 13 '決定単位数
        DecisionUnitage1 = 14 '決定内訳単位数1
        DecisionUnitage2 = 15 '決定内訳単位数2
        DecisionUnitage3 = 16 '決定内訳単位数3
        DecisionUnitage4 = 17 '決定内訳単位数4
    End Enum

    ''' <summary>
    ''' トレーラー(集計)列挙定義
    ''' </summary>
    Public Enum ReexaminationDecisionTrailers
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ClaimNum = 4 'レコード件数
        ClaimUnitage = 5 '請求単位数
        DecisionNum = 6 '決定件数
        DecisionUnitage = 7 '決定単位数
        DecisionUnitage1 = 8 '決定内訳単位数1
        DecisionUnitage2 = 9 '決定内訳単位数2
        DecisionUnitage3 = 10 '決定内訳単位数3
        DecisionUnitage4 = 11 '決定内訳単位数4
        DecisionUnitage5 = 12 '決定内訳単位数5
    End Enum

End Class
End Namespace
