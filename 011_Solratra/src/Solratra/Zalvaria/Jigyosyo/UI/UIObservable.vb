' Keeps a list of IUIObserver instances and sends each menu, control box and login office refresh
' to them in the order they were added.
Namespace Solratra.Zalvaria.Jigyosyo.UI
Public Class UIObservable

    ''' <summary>
    ''' An observer added twice is notified twice, and RemoveObserver drops only its first
    ''' occurrence.
    ''' </summary>
    Dim observers As IList

    Public Sub New()
        observers = New ArrayList
    End Sub

    Public Sub AddObserver(ByVal observer As IUIObserver)
        observers.Add(observer)
    End Sub

    Public Sub RemoveObserver(ByVal observer As IUIObserver)
        observers.Remove(observer)
    End Sub

    Public Sub NotifyMenu()
        For Each observer As IUIObserver In observers
            observer.UpdateMenu()
        Next
    End Sub

    Public Sub NotifyControlBox(ByVal enable As Boolean)
        For Each observer As IUIObserver In observers
            observer.UpdateControlBox(enable)
        Next
    End Sub

    Public Sub NotifyLoginOffice()
        For Each observer As IUIObserver In observers
            observer.UpdateLoginOffice()
        Next
    End Sub
End Class
End Namespace
