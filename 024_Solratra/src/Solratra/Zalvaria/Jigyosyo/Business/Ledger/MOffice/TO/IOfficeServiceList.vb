' Defines the contract for an office's service collection: services go in together with the
' service kinds in play, and come out whole or narrowed by a yyyymm month, style number, service
' type or kind code, along with the style choices available for a month.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO


Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

	Friend Interface IOfficeServiceList

		''' <summary>
		''' OfficeServiceList reads only the count of serviceKinds, and that count decides how a
		''' newly inserted entry's end month is set.
		''' </summary>
		Sub AddOfficeService(ByVal officeService As OfficeService, ByVal serviceKinds As IList)

		Sub RemoveOfficeService(ByVal officeService As OfficeService)

		Function GetOfficeServices() As IList

		''' <summary>
		''' Month filters keep services whose start and end months enclose yyyymm, with both ends
		''' inclusive.
		''' </summary>
		Function GetOfficeServices(ByVal yyyymm As String) As IList

        Function GetOfficeServices(ByVal yyyymm As String, ByVal style As String) As IList

        Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService

		Function GetOfficeService(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService

        Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As OfficeService

		Function HasOfficeService(ByVal serviceKindCode As String) As Boolean

		Function GetSocialWelfareReductionServices() As IList

        Function GetSocialWelfareReductionServices(ByVal yyyymm As String, ByVal styleNo As String) As IList

        Function GetAvailableInvoiceStyleInfo(ByVal yyyymm As String) As IList

        Function GetAvailableBenefitStyleInfo(ByVal yyyymm As String) As IList

        Function GetOfficeEnterpriseServices(ByVal styleNo As String) As IList

        Function GetOfficeStyleTwoServices(ByVal styleNo As String) As IList

    End Interface

End Namespace
