Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 再審査結果の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record. The header, detail and trailer (total) records
''' number their own items from 4 on, in the order the report writer reads them.
''' </summary>
Public Class ExaminationDecisionDefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum ExaminationDecisionHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        outPutdate = 4 '提出年月日
        hStaffCD = 5 '職員コード
        hExaminationYM = 6 '再審査対象年月
        hCreateDate = 7 '作成年月日
        hFileFormatKbn = 8 'ファイル形式区分
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum ExaminationDecisionDetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        hInsurerNo = 4 '被保険者番号
        hExaminasion = 5 '再審査対象年月(審査対象年月)
        hCount = 6 '基本情報 回数
        hMedicalExpence = 7 '基本情報 合計点数
        hServiceCount = 8 '基本情報 加算回数
        hHKasanPoint = 9 '基本情報 加算点数
        hTotalCount = 10 '基本情報 計回数
        hTotalKasanPoint = 11 '基本情報 計加算点数
        hKinCount = 12 '緊急一次 回数
        hKinPoint = 13 '緊急一次 合計点数
        hKinKasanCount = 14 '緊急一次 加算回数
        hKinKasanPoint = 15 '緊急一次 加算点数
        hKinTotalCount = 16 '緊急一次 計回数
        hKinTotalKasanPoint = 17 '緊急一次 計加算点数
        hZuiCount = 18 '長期・随時・国試・頻回・初訪 回数
        hZuiPoint = 19 '長期・随時・国試・頻回・初訪 合計点数
        hZuiKasanCount = 20 '長期・随時・国試・頻回・初訪 加算回数
        hZuiKasanPoint = 21 '長期・随時・国試・頻回・初訪 加算点数
    End Enum

    ''' <summary>
    ''' トレーラー(集計)列挙定義
    ''' </summary>
    Public Enum ExaminationDecisionTrailers
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        hInsCount = 4 '基本情報 件数
        hTotalCount = 5 '基本情報 人数
        hTotalPoint = 6 '基本情報 合計点数
        hKasanlCount = 7 '基本情報 加算件数
        hHumanCount = 8 '基本情報 加算人数
        hKasanPoint = 9 '基本情報 加算点数
        hTotalInsCount = 10 '基本情報 計件数
        hTotalHumanCount = 11 '基本情報 計人数
        hTotalKasanPoint = 12 '基本情報 計加算点数
        hKinCount = 13 '緊急一次 件数
        hKinHumanCount = 14 '緊急一次 人数
        hKinPoint = 15 '緊急一次 点数
        hKinKasanCount = 16 '緊急一次 加算件数
        hKinKasanPoint = 17 '緊急一次 加算点数
        hKinTotalInsCount = 18 '緊急一次 計件数
        hKinTotalKasanPoint = 19 '緊急一次 計加算点数
        hZuiCount = 20 '長期・随時・国試・頻回・初訪 件数
        hZuiHumanCount = 21 '長期・随時・国試・頻回・初訪 人数
        hZuiPoint = 22 '長期・随時・国試・頻回・初訪 点数
        hZuiKasanCount = 23 '長期・随時・国試・頻回・初訪 加算件数
    End Enum

End Class
End Namespace
