' Keeps the services that a public-expense entry may cover in a SortedList keyed by service kind
' code, so each code appears once and values come back in key order. Modify removes and then adds,
' remove works by key alone, and Clone copies each service as well as the list.
Imports System.Collections.SortedList

Namespace Business.Master.TO
Public Class PublicExpenseServiceList

    Implements IPublicExpenseServiceList, ICloneable

    Dim publicExpenseServices As SortedList = New SortedList

    Public Sub AddPublicExpenseService(ByVal publicExpenseService As PublicExpenseService) Implements Business.Master.TO.IPublicExpenseServiceList.AddPublicExpenseService

        Dim servicekindcode As String = publicExpenseService.GetServiceKindCode()

        ' SortedList.Add throws ArgumentException on a duplicate kind code and
        ' ArgumentNullException on a Nothing code.
        publicExpenseServices.Add(servicekindcode, publicExpenseService)

    End Sub

    Public Sub ModifyPublicExpenseService(ByVal publicExpenseService As PublicExpenseService) Implements Business.Master.TO.IPublicExpenseServiceList.ModifyPublicExpenseService

        Dim servicekindcode As String = publicExpenseService.GetServiceKindCode()

        'modifyはremove->addで行う
        publicExpenseServices.Remove(servicekindcode)
        ' Remove ignores a missing key, so modifying a code that is not present simply adds it.
        publicExpenseServices.Add(servicekindcode, publicExpenseService)

    End Sub

    Public Sub RemovePublicExpenseService(ByVal publicExpenseService As PublicExpenseService) Implements Business.Master.TO.IPublicExpenseServiceList.RemovePublicExpenseService

        Dim servicekindcode As String = publicExpenseService.GetServiceKindCode()

        ' Only the kind code matters, so the passed object need not be the stored one.
        publicExpenseServices.Remove(servicekindcode)

    End Sub

    Public Function GetAllPublicExpenseServices() As System.Collections.IList Implements Business.Master.TO.IPublicExpenseServiceList.GetAllPublicExpenseServices

        Return publicExpenseServices.GetValueList()

    End Function

    Public Function Clone() As Object Implements System.ICloneable.Clone

        Dim cloned As PublicExpenseServiceList = New PublicExpenseServiceList()
        Dim enu As IDictionaryEnumerator = publicExpenseServices.GetEnumerator()
        While (enu.MoveNext())
            Dim service As PublicExpenseService = CType(enu.Value, PublicExpenseService)
            ' Each value is cloned, so the new list shares no service objects with this one.
            cloned.AddPublicExpenseService(CType(service.Clone(), PublicExpenseService))
        End While

        Return cloned
    End Function

End Class
End Namespace
