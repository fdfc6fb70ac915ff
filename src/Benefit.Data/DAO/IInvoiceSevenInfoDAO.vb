Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七・七の二 請求書情報DAOインターフェース
    ''' </summary>
    Public Interface IInvoiceSevenInfoDAO

        ''' <summary>
        ''' 様式第七の請求書情報を登録する
        ''' </summary>
        Sub InsertInvoiceSeven(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo)

        ''' <summary>
        ''' 様式第七の請求書情報を削除する
        ''' </summary>
        Sub DeleteInvoiceSeven(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo)

        ''' <summary>
        ''' 様式第七の請求書情報を取得する（ない場合はNothing）
        ''' </summary>
        Function FindInvoiceSevenBasicInfo(ByRef con As IDbConnection, ByVal basic As InvoiceSevenBasicInfo) As InvoiceSevenBasicInfo

        ''' <summary>
        ''' 様式第七の二の請求書情報（１行）を登録する
        ''' </summary>
        Sub InsertInvoiceSeven2(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo2)

        ''' <summary>
        ''' 様式第七の二の請求書情報（１行）を削除する
        ''' </summary>
        Sub DeleteInvoiceSeven2(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo2)

        ''' <summary>
        ''' 様式第七の二の請求書情報の全行を取得する
        ''' </summary>
        ''' <returns>InvoiceSevenBasicInfo2 のリスト（サービス番号順）</returns>
        Function FindInvoiceSevenBasicInfo2(ByRef con As IDbConnection, ByVal basic As InvoiceSevenBasicInfo2) As IList

    End Interface

End Namespace
