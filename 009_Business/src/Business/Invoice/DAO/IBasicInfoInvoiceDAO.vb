' Declares storage for BasicInfo invoice records. Writes take the caller's IDbTransaction so they
' can commit or roll back together with the other invoice DAOs, and finds read through an
' IDbConnection.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface IBasicInfoInvoiceDAO

        Sub InsertBasicInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Sub InsertOnlyBasicInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Sub DeleteBasicInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindBasicInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As BasicInfo

        ''' <summary>
        ''' Declared as a Sub, unlike the other finds, so it hands back no return value.
        ''' </summary>
        Sub FindCopyBasicInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo, _
                                 ByVal info As CreationInfo)
    End Interface
End Namespace
