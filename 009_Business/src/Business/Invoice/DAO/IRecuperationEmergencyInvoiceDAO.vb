' Declares storage for emergency recuperation invoice data linked to a BasicInfo. Inserts and
' deletes take the caller's IDbTransaction, and reads on an IDbConnection return either an IList
' or a single RecuperationEmergency.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface IRecuperationEmergencyInvoiceDAO
        ''' <summary>
        ''' The inserts accept the IRecuperationEmergencyInvoice interface, while
        ''' FindRecuperationInvoice returns the concrete RecuperationEmergency type.
        ''' </summary>
        Sub InsertRecuperationInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencyInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyRecuperationInvoice(ByRef tx As IDbTransaction, ByVal recuperation As IRecuperationEmergencyInvoice, ByVal basic As BasicInfo)

        Sub DeleteRecuperationInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindRecuperationDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList

        Function FindRecuperationInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As RecuperationEmergency
    End Interface
End Namespace
