Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 介護予防サービス計画台帳の帳票情報の列位置(0始まり)。
''' Positions 0 to 3 are shared by every record; the detail items follow from 4 on.
''' </summary>
Public Class CarePlanTelesisLedger

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum CarePlanLedgerDetails
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        InsuranceNo = 4 '被保険者証番号
        InsuredNo = 5 '被保険者番号
        ServiceKindCode = 6 'サービス種類コード
        ServiceOfficeNo = 7 '事業所番号
        CarePlanStartYm = 8 '支給限度管理期間_開始年月
        CarePlanEndYm = 9 '支給限度管理期間_終了年月
    End Enum

End Class
End Namespace
