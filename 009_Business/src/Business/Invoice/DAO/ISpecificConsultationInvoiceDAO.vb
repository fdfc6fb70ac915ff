' Declares storage for specific consultation invoice entries linked to a BasicInfo. Writes share a
' caller's IDbTransaction, and finds on an IDbConnection return an IList.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface ISpecificConsultationInvoiceDAO

        Sub InsertConsultationInvoice(ByRef tx As IDbTransaction, ByVal specific As ISpecificConsultationInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyConsultationInvoice(ByRef tx As IDbTransaction, ByVal specific As ISpecificConsultationInvoice, ByVal basic As BasicInfo)

        Sub DeleteConsultationInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindConsultationInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList

        ''' <summary>
        ''' Also takes a CreationInfo, in the same shape as the copy finds for basic, abstract and
        ''' detail data.
        ''' </summary>
        Function FindCopyConsultationInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo, _
                                             ByVal info As CreationInfo) As IList
    End Interface
End Namespace
