' Declares storage for invoice detail rows, which are passed in as IDetailInfoInvoice and linked
' to a BasicInfo. Writes share a caller's IDbTransaction, and reads return an IList from an
' IDbConnection.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface IDetailInfoInvoiceDAO

        Sub InsertDetailInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyDetailInvoice(ByRef tx As IDbTransaction, ByVal detail As IDetailInfoInvoice, ByVal basic As BasicInfo)

        ''' <summary>
        ''' Deletes are keyed only by BasicInfo and take no detail argument.
        ''' </summary>
        Sub DeleteDetailInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList

        Function FindCopyDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo, _
                                       ByVal info As CreationInfo) As IList
    End Interface
End Namespace
