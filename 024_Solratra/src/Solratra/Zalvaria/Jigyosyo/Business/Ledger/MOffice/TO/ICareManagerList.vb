' Declares what a care manager collection must offer: adding, removing, reading back and clearing
' its entries.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

	Friend Interface ICareManagerList

		Sub AddCareManager(ByVal careManager As CareManager)

		Sub RemoveCareManager(ByVal careManager As CareManager)

		Function GetAllCareManagers() As IList

		Sub ClearAllCareManagers()

	End Interface

End Namespace
