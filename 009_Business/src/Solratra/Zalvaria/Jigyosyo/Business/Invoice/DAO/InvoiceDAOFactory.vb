' Hands callers the invoice data-access objects through shared functions, each typed as its
' interface so callers depend only on that contract. The eight parameterless getters return
' whatever the matching class's GetInstance gives. The creation getter instead builds a new object
' from an Office, the type this import brings in.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
    ''' <summary>
    ''' 請求DAOファクトリー
    ''' </summary>
    Public Class InvoiceDAOFactory

        ''' <summary>
        ''' 請求基本情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetBasicInfoInvoiceDAO() As IBasicInfoInvoiceDAO
            ' No object is created or cached in this factory; whether repeated calls share one
            ' instance is decided by BasicInfoInvoiceDAO.GetInstance, and the same holds for each
            ' parameterless getter below.
            Return BasicInfoInvoiceDAO.GetInstance
        End Function

        ''' <summary>
        ''' 請求詳細情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetDetailInfoInvoiceDAO() As IDetailInfoInvoiceDAO
            Return DetailInfoInvoiceDAO.GetInstance
        End Function

        ''' <summary>
        ''' 請求合計金額情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetTotalInfoInvoiceDAO() As ITotalInfoInvoiceDAO
            Return TotalInfoInvoiceDAO.GetInstance
        End Function
        ''' <summary>
        ''' 請求減免額情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetReductionInfoInvoiceDAO() As IReductionInfoInvoiceDAO
            Return ReductionInfoInvoiceDAO.GetInstance
        End Function
        ''' <summary>
        ''' 請求回収基本情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetRecuperationEmergencyInvoiceDAO() As IRecuperationEmergencyInvoiceDAO
            Return RecuperationEmergencyInvoiceDAO.GetInstance
        End Function

        ''' <summary>
        ''' 請求回収避難・消耗品基本情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetRecuperationEmergencySyoteiInvoiceDAO() As IRecuperationEmergencySyoteiInvoiceDAO
            Return RecuperationEmergencySyoteiInvoiceDAO.GetInstance
        End Function
        ''' <summary>
        ''' 請求特別診療基本情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetSpecificConsultationInvoiceDAO() As ISpecificConsultationInvoiceDAO
            Return SpecificConsultationInvoiceDAO.GetInstance
        End Function
        ''' <summary>
        ''' 請求特定入所者基本情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetSpecificImprisonedPersonInvoiceDAO() As ISpecificImprisonedPersonInvoiceDAO
            Return SpecificImprisonedPersonInvoiceDAO.GetInstance
        End Function

        ''' <summary>
        ''' 新規請求情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetCreationInfoInvoiceDAO(office As Office) As ICreationInfoDAO
            ' Unlike the other getters, this constructs a new CreationInfoDAO on every call, bound
            ' to the office passed in, so two calls never return the same object.
            Return New CreationInfoDAO(office)
        End Function

    End Class
End Namespace
