Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' 請求データ操作IF
''' </summary>
Public Interface IInvoiceDataOperation

    ''' <summary>
    ''' 最大ページまでの請求データを代入します
    ''' </summary>
    ''' <param name="StyleInvoice">請求データ</param>
    ''' <param name="maxPage">最大ページ数</param>
    Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Int16)

End Interface
End Namespace
