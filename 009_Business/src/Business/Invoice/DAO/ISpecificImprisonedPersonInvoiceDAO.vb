' Declares storage for specific imprisoned-person invoice data keyed by a BasicInfo. Writes run in
' a caller's IDbTransaction, and reads on an IDbConnection return either one record or a list.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO

    Public Interface ISpecificImprisonedPersonInvoiceDAO
        Sub InsertImprisonedPersonInvoice(ByRef tx As IDbTransaction, ByVal imprisonedPerson As ISpecificImprisonedPersonInvoice, ByVal basic As BasicInfo)

        Sub InsertOnlyImprisonedPersonInvoice(ByRef tx As IDbTransaction, ByVal imprisonedPerson As ISpecificImprisonedPersonInvoice, ByVal basic As BasicInfo)

        Sub DeleteImprisonedPersonInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        ''' <summary>
        ''' Returns a single concrete SpecificImprisonedPerson, while
        ''' FindImprisonedPersonDetailInvoice returns an untyped IList.
        ''' </summary>
        Function FindImprisonedPersonInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As SpecificImprisonedPerson

        Function FindImprisonedPersonDetailInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As IList

    End Interface

End Namespace
