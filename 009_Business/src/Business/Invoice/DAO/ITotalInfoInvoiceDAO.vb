' Declares storage for invoice total entries, written from an IDetailInfoInvoice under a caller's
' IDbTransaction and read back as an IList keyed by BasicInfo.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface ITotalInfoInvoiceDAO

        Sub InsertTotalInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyTotalInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo)

        Sub DeleteTotalInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindTotalInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList
    End Interface
End Namespace
