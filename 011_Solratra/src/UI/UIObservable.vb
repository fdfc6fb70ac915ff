' Keeps a list of IUIObserver instances and forwards each notification to every registered
' observer in registration order.
Namespace UI
Public Class UIObservable

    ''' <summary>
    ''' Duplicates are allowed, so an observer added twice is notified twice; Remove drops only the
    ''' first match.
    ''' </summary>
    Private observers As IList = New ArrayList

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
