' Wraps one ArrayList of care managers behind ICareManagerList; the same manager may be added
' twice, and Remove drops only the first entry equal to the argument.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

	Friend Class CareManagerList
		Implements ICareManagerList

		Private careManagers As IList = New ArrayList

		Public Sub AddCareManager(ByVal careManager As CareManager) Implements ICareManagerList.AddCareManager
			careManagers.Add(careManager)
		End Sub

		Public Sub RemoveCareManager(ByVal careManager As CareManager) Implements ICareManagerList.RemoveCareManager
			careManagers.Remove(careManager)
		End Sub

		''' <summary>
		''' Hands out the internal list itself, so changes the caller makes show up in later calls.
		''' </summary>
		Public Function GetAllCareManagers() As IList Implements ICareManagerList.GetAllCareManagers
			Return careManagers
		End Function

		Public Sub ClearAllCareManagers() Implements ICareManagerList.ClearAllCareManagers
			careManagers.Clear()
		End Sub

	End Class

End Namespace
