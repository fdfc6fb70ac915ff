Imports Business.Ledger.MOffice.DAO

Namespace Business.Ledger.MOffice.DAO

    ''' <summary>
    ''' OfficeLedgerDAOFactory is a factory object 
    ''' which creates IOfficeLedgerDAOs.       
    ''' </summary>
    Public Class OfficeLedgerDAOFactory

        ''' <summary>
        ''' Return OfficeLedgerDAO object
        ''' </summary>
        ''' <returns>returns OfficeLedgerDAO</returns>
        Public Shared Function GetOfficeLedgerDAO() As IOfficeLedgerDAO
            ' Callers see only IOfficeLedgerDAO, so OfficeLedgerDAO.GetInstance alone decides how
            ' the instance is created.
            Return OfficeLedgerDAO.GetInstance()
        End Function

    End Class
End Namespace
