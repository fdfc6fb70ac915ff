Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' Column positions for the SO variant of the returned-claim report. The header positions match
''' ReturnEnumerationHeaders one for one.
''' </summary>
Public Class ReturnEnumerationSODefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum ReturnEnumerationSOHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種
        OfficeNo = 4 '保険者番号
        OfficeName = 5 '保険者名称
        ExaminationYM = 6 '審査年月
        CreateYMD = 7 '作成年月日
        Page = 8 'ページ
        InsuranceAssociationName = 9 '保険者の連合名
        '開発者メモ:返戻内訳書一覧表の出力(ReturnEnumerationSOReportWrite)が読む列名
        InsurerNumber = 4 '保険者番号
        InsurerName = 5 '保険者名
        ExaminationYearMonth = 6 '審査年月
        LimitOfTreatmentYM = 7 '処理期限年月日
        ReturnCount = 8 '返戻件数
    End Enum

    ''' <summary>
    ''' 明細列挙定義
    ''' </summary>
    Public Enum ReturnEnumerationSODetails

        ''' <summary>
        ''' Positions 0 to 14 match ReturnEnumerationDetails, so code that indexes by these
        ''' values works with either layout.
        ''' </summary>
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種
        InsuranceNo = 4 '被保険者証等記号
        InsuranceName = 5 '被保険者名
        InsuredNo = 6 '被保険者番号
        UserName = 7 '利用者名
        Kind = 8 '種別
        ServiceYM = 9 '受診年月
        ServiceKindCode = 10 '診療報酬区分コード
        Unitage = 11 '点数
        Reason = 12 '査定理由
        Substance = 13 '内容
        Remarks = 14 '再送付の有無
        ''' <summary>
        ''' Column 15 is read as the service code here, the same position that
        ''' ServiceKomokuCodeH24 takes in the other layout.
        ''' </summary>
        ServiceItemCode = 15 'サービスコード
        '開発者メモ:返戻内訳書一覧表の出力が読む列名
        Number = 4 'No
        ClientName = 5 '利用者名
        BirthdayEra = 7 '生年月日元号
        BirthDay = 8 '生年月日
        ServiceYearMonth = 9 'サービス年月
        Count = 10 '回数
        ReturnMaterial1 = 11 '返戻理由
        ReturnMaterial2 = 12 '返戻資材
        ReturnMaterial3 = 13 '返戻資材
        Memo = 14 'メモ
        ContinuationDivision = 15 '継続区分

    End Enum

End Class
End Namespace
