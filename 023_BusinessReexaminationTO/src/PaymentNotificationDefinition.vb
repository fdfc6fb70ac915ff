Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 支払決定連絡票の帳票情報の列位置(0始まり)。
''' The notice is one header record. ibItemNN sits at position NN; how many items follow 16
''' depends on the identification number (7511 to item 21, 7512 to 22, 7513 to 23).
''' </summary>
Public Class PaymentNotificationDefinition

    ''' <summary>
    ''' 帳票情報ヘッダーの列挙定義
    ''' </summary>
    Public Enum PaymentNotificationHeaders
        FileFormatRecordKind = 0 'ファイルの形式レコード種別
        FileFormatRecordNumber = 1 'ファイル形式レコード番号
        StyleNo = 2 '様式番号
        ReportKind = 3 '帳票種別
        ibClaimMonth = 4 '請求年月
        ibBankCode = 5 '金融機関コード
        ibBranchCode = 6 '支店コード
        ibItem07 = 7 '項目7
        ibItem08 = 8 '項目8
        ibItem09 = 9 '項目9
        ibItem10 = 10 '項目10
        ibItem11 = 11 '項目11
        ibItem12 = 12 '項目12
        ibItem13 = 13 '項目13
        ibItem14 = 14 '項目14
        ibItem15 = 15 '項目15
        ibItem16 = 16 '項目16
        ibItem17 = 17 '項目17
        ibItem18 = 18 '項目18
        ibItem19 = 19 '項目19
        ibItem20 = 20 '項目20
        ibItem21 = 21 '項目21
        ibItem22 = 22 '項目22
        ibItem23 = 23 '項目23
    End Enum

End Class
End Namespace
