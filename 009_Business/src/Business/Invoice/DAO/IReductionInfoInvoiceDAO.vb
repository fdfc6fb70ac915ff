' Declares storage for reduction invoice entries. Inserts take the same IDetailInfoInvoice type as
' detail and total storage, writes run in a caller's IDbTransaction, and the find returns an
' IList.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface IReductionInfoInvoiceDAO

        Sub InsertReductionInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyReductionInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo)

        Sub DeleteReductionInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindReductionInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList
    End Interface
End Namespace
