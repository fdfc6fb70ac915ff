' Declares persistence for a BasicAbstractInfo record tied to a BasicInfo. Inserts and deletes run
' inside a caller-supplied IDbTransaction, so they can be grouped with other writes, while finds
' run on an IDbConnection.
Imports Business.Invoice.TO

Namespace Business.Invoice.DAO
    Public Interface IBasicAbstractInfoInvoiceDAO

        Sub InsertBasicAbstractInfo(ByRef tx As IDbTransaction, ByVal basicAbstract As BasicAbstractInfo, ByVal basic As BasicInfo)

        Sub InsertOnlyBasicAbstractInfo(ByRef tx As IDbTransaction, ByVal basic As BasicAbstractInfo)

        Sub DeleteBasicAbstractInfo(ByRef tx As IDbTransaction, ByVal basic As BasicInfo)

        Function FindBasicAbstractInfo(ByRef con As IDbConnection, ByVal basic As BasicInfo) As BasicAbstractInfo

        ''' <summary>
        ''' Unlike FindBasicAbstractInfo, this also takes a CreationInfo alongside the BasicInfo
        ''' key.
        ''' </summary>
        Function FindCopyBasicAbstractInfo(ByRef con As IDbConnection, ByVal basic As BasicInfo, _
                                           ByVal info As CreationInfo) As BasicAbstractInfo
    End Interface
End Namespace
