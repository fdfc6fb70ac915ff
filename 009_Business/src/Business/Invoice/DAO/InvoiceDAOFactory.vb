' Hands out the invoice data-access objects typed as their interfaces, so callers depend only on
' those interfaces. Nine of the ten getters delegate to the class's own GetInstance, while the
' creation-info getter builds a new object around a given office.
Imports Business.Invoice.DAO.Dao.AllMedical
Imports Business.Invoice.DAO.Dao.ReductionInfo
Imports Business.Invoice.DAO.Dao.BasicInfo
Imports Business.Invoice.DAO.Dao.DetailInfo
Imports Business.Invoice.DAO.Dao.CreationInfo
Imports Business.Invoice.DAO.Dao.TotalInfo
Imports Business.Invoice.DAO.Dao.BasicAbstractInfo

Namespace Business.Invoice.DAO
    Public Class InvoiceDAOFactory
        ''' <summary>
        ''' Returns whatever BasicInfoInvoiceDAO.GetInstance supplies; whether repeated calls share
        ''' one object is decided there, not here.
        ''' </summary>
        Public Shared Function GetBasicInfoInvoiceDAO() As IBasicInfoInvoiceDAO
            Return BasicInfoInvoiceDAO.GetInstance()
        End Function

        Public Shared Function GetDetailInfoInvoiceDAO() As IDetailInfoInvoiceDAO
            Return DetailInfoInvoiceDAO.GetInstance()
        End Function

        Public Shared Function GetTotalInfoInvoiceDAO() As ITotalInfoInvoiceDAO
            Return TotalInfoInvoiceDAO.GetInstance()
        End Function

        Public Shared Function GetReductionInfoInvoiceDAO() As IReductionInfoInvoiceDAO
            Return ReductionInfoInvoiceDAO.GetInstance()
        End Function

        Public Shared Function GetRecuperationEmergencyInvoiceDAO() As IRecuperationEmergencyInvoiceDAO
            Return RecuperationEmergencyInvoiceDAO.GetInstance()
        End Function

        ''' <summary>
        ''' The Syotei getter returns a separate type behind its own interface, not a mode of the
        ''' getter above.
        ''' </summary>
        Public Shared Function GetRecuperationEmergencySyoteiInvoiceDAO() As IRecuperationEmergencySyoteiInvoiceDAO
            Return RecuperationEmergencySyoteiInvoiceDAO.GetInstance()
        End Function

        Public Shared Function GetSpecificConsultationInvoiceDAO() As ISpecificConsultationInvoiceDAO
            Return SpecificConsultationInvoiceDAO.GetInstance()
        End Function

        Public Shared Function GetSpecificImprisonedPersonInvoiceDAO() As ISpecificImprisonedPersonInvoiceDAO
            Return SpecificImprisonedPersonInvoiceDAO.GetInstance()
        End Function

        ''' <summary>
        ''' Each call constructs a new CreationInfoDAO bound to the office passed in, so callers
        ''' needing another office call again rather than reuse the result.
        ''' </summary>
        Public Shared Function GetCreationInfoInvoiceDAO(ByVal office As Ledger.MOffice.TO.Office) As ICreationInfoDAO
            Return New CreationInfoDAO(office)
        End Function

        Public Shared Function GetBasicAbstractInfoInvoiceDAO() As IBasicAbstractInfoInvoiceDAO
            Return BasicAbstractInfoInvoiceDAO.GetInstance()
        End Function
    End Class
End Namespace
