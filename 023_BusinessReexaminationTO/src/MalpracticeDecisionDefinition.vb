Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 不正診療決定通知書（不正請求）の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record; each record numbers its own items from 4 on.
''' </summary>
Public Class MalpracticeDecisionDefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum MalpracticeDecisionHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        処理年月 = 4 '処理年月
        都道府県コード = 5 '都道府県コード
        都道府県名 = 6 '都道府県名
        作成年月日 = 7 '作成年月日
        電話番号 = 8 '電話番号
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum MalpracticeDecisionDetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        事業所番号 = 4 '事業所番号
        事業所名 = 5 '事業所名
        被保険者証記号 = 6 '被保険者証記号
        被保険者証番号 = 7 '被保険者証番号
        サービス提供年月 = 8 'サービス提供年月
        被保険者名 = 9 '被保険者名
        受給者番号 = 10 '受給者番号
        請求額 = 11 '請求額
        査定金額 = 12 '査定金額
    End Enum

    ''' <summary>
    ''' トレーラー(集計)列挙定義
    ''' </summary>
    Public Enum MalpracticeDecisionTrailers
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        請求年月日 = 4 '請求年月日
        提出年月日 = 5 '提出年月日
        再審査日 = 6 '再審査日
        決定年月日 = 7 '決定年月日
        返戻年月日 = 8 '返戻年月日
        自己負担額 = 9 '自己負担額
    End Enum

End Class
End Namespace
