Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' Column positions for the claim-review notice. The header adds CommitteeName and
''' InformativeMatter after the fields shared with the returned-claim header.
''' </summary>
Public Class UnitageNotificationDefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum UnitageNotificationHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        OfficeNo = 4 '保険者番号
        OfficeName = 5 '保険者名称
        ExaminationYM = 6 '審査年月
        CreateYMD = 7 '作成年月日
        Page = 8 'ページ
        InsuranceAssociationName = 9 '保険者の連合名
        CommitteeName = 10 '委員会名
        InformativeMatter = 11 '案内文字情報
        '開発者メモ:単位数お知らせの出力(UnitageNotificationReportWrite)が読む列名
        HubunNo = 4 '発文番号
        DaityoSbts = 5 '台帳種別
        ShoriYm = 6 '処理年月
        OofurikomiYmd = 7 'お振込年月日
        ShiharDaihyo = 8 '支払代表
        ShiharDaihyoTnsk = 9 '支払代表(続き)
        ShiharGaiyou = 10 '支払概要
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum UnitageNotificationDetails

        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        InsuranceNo = 4 '被保険者証等記号   /別表番号
        ''' <summary>
        ''' This layout has no insured-name column, so from here on the positions are one lower
        ''' than in ReturnEnumerationDetails.
        ''' </summary>
        InsuredNo = 5 '被保険者番号
        UserName = 6 '利用者名
        ServiceYM = 7 '受診年月
        ServiceKindCode = 8 '診療符号
        ServiceItemCode = 9 '診療項目
        ''' <summary>
        ''' This column holds the change in units and is kept as text in
        ''' UnitageNotificationDetail.
        ''' </summary>
        FluctuationUnitage = 10 '増減単位数
        AssessmentReason = 11 '査定理由
        Substance1 = 12 '内容1
        Substance2 = 13 '内容2
        '開発者メモ:単位数お知らせの出力(UnitageNotificationReportWrite)が読む列名
        StyleName = 4 '様式名称
        KashoContentsName = 8 '箇所内容名称
        SsSisetuContentsName = 9 '施設内容名称
        Unitage = 10 '単位数
        SinryoKaName = 11 '診療科名称
        SinryoKaData = 12 '診療科データ
        RecapitulationData = 13 '摘要データ
    End Enum

End Class
End Namespace
