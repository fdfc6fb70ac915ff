Imports Business.Invoice

Namespace UI.Invoice
''' <summary>
''' StyleInvoice is ByRef, so an implementation can replace the caller's reference.
''' </summary>
Public Interface IInvoiceDataOperation

    ''' <summary>
    ''' フォーム上のデータをセットする
    ''' </summary>
    ''' <param name="StyleInvoice"></param>
    ''' <param name="maxPage"></param>
    ''' <remarks></remarks>
    Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short)

End Interface
End Namespace
