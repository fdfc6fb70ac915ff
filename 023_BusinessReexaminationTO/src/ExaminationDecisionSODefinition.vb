Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 再審査結果(SO系)の帳票情報の列位置(0始まり)。
''' An item with the same name as in ExaminationDecisionDefinition keeps its position there; the
''' SO layout only leaves out the point columns. hKinKasanHumanCount, found only here, follows
''' the last trailer item.
''' </summary>
Public Class ExaminationDecisionSODefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum ExaminationDecisionSOHeaders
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
    Public Enum ExaminationDecisionSODetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        hInsurerNo = 4 '被保険者番号
        hExaminasion = 5 '再審査対象年月(審査対象年月)
        hCount = 6 '基本情報 回数
        hServiceCount = 8 '基本情報 加算回数
        hTotalCount = 10 '基本情報 計回数
        hKinCount = 12 '緊急一次 回数
        hKinKasanCount = 14 '緊急一次 加算回数
        hKinTotalCount = 16 '緊急一次 計回数
        hZuiCount = 18 '長期・随時・国試・頻回・初訪 回数
        hZuiKasanCount = 20 '長期・随時・国試・頻回・初訪 加算回数
    End Enum

    ''' <summary>
    ''' トレーラー(集計)列挙定義
    ''' </summary>
    Public Enum ExaminationDecisionSOTrailers
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        hInsCount = 4 '基本情報 件数
        hTotalCount = 5 '基本情報 人数
        hKasanlCount = 7 '基本情報 加算件数
        hHumanCount = 8 '基本情報 加算人数
        hTotalInsCount = 10 '基本情報 計件数
        hTotalHumanCount = 11 '基本情報 計人数
        hKinCount = 13 '緊急一次 件数
        hKinHumanCount = 14 '緊急一次 人数
        hKinKasanCount = 16 '緊急一次 加算件数
        hKinKasanHumanCount = 24 '緊急一次 加算人数
    End Enum

End Class
End Namespace
