Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 介護予防サービス計画一覧表の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record; each record numbers its own items from 4 on.
''' </summary>
Public Class CarePlanRegistrationTarget

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum CarePlanTargetHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        CommitmentOfficeName = 4 '事業所名(委託先)
        OfficeName = 5 '事業所名
        MakingDivision = 6 '処理年月
        PageNo = 7 'ページ
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum CarePlanTargetDetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        InsuranceNo = 4 '被保険者証番号
        InsuredNo = 5 '被保険者番号
        HuriganaName = 6 'フリガナ
        Name = 7 '氏名
        ServiceKindCode = 8 'サービス種類コード
        ServiceOfficeNo = 9 '事業所番号
        CarePlanStartYm = 10 '支給限度管理期間_開始年月
        CarePlanEndYm = 11 '支給限度管理期間_終了年月
    End Enum

End Class
End Namespace
