' Declares read-only lookups for invoice creation data, all run on an IDbConnection and keyed by
' strings such as a service year-month, a user or a style number. Most return an untyped IList
' whose element type the interface leaves open.
Imports Business.Invoice.TO
Imports Business.Ledger.MUser.TO

Namespace Business.Invoice.DAO
    Public Interface ICreationInfoDAO

        Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceYmm As String, ByVal styleNo As String) As IList

        ''' <summary>
        ''' Takes styleNo before serviceYmm, the reverse of FindCreationUser, so positional string
        ''' arguments must not be swapped.
        ''' </summary>
        Function FindCreationInfo(ByRef con As IDbConnection, ByVal user As User, ByVal styleNo As String, ByVal serviceYmm As String) As IList

        Function FindCopySource(ByRef con As IDbConnection, ByVal user As User, ByVal identificationNo As String, ByVal serviceYmm As String) As CreationInfo

        Function FindUserAddress(ByRef con As IDbConnection, ByVal serviceYmm As String, ByVal seqNo As String) As IList

        Function FindCreationHokensyano(ByRef con As IDbConnection, ByVal yyymm As String) As IList

    End Interface
End Namespace
