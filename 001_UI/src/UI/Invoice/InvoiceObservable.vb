' Forwards invoice page events (page changes, mode, cancel, done and creation info) to one
' registered observer, so the sender never calls it directly. SetObserver must come before any
' notification.
Imports UI.Common
Imports Business.Common
Imports Business.Invoice
Imports Business.Ledger
Imports UI.Master

Namespace UI.Invoice
Public Class InvoiceObservable

    ''' <summary>
    ''' Holds a single observer, so calling SetObserver again replaces the earlier one.
    ''' </summary>
    Private observer As IInvoiceObserver

    Public Sub New()
    End Sub

    Public Sub SetObserver(ByVal observer As IInvoiceObserver)
        Me.observer = observer
    End Sub

    Public Sub RemoveObserver()
        Me.observer = Nothing
    End Sub

    Public Sub NotifyNextPage(ByVal pageTransition As PageTransition)
        ' Every notification calls the observer directly, so calling one before SetObserver or
        ' after RemoveObserver raises a NullReferenceException.
        Me.observer.SetPage(pageTransition)
    End Sub

    Public Sub NotifyMode(ByVal mode As PageMode, ByVal creationInfo As Business.Invoice.TO.CreationInfo, ByVal user As Business.Ledger.MUser.TO.User)
        Me.observer.SetMode(mode, creationInfo, user)
    End Sub

    Public Sub NotifyCancel()
        Me.observer.Cancel()
    End Sub

    Public Sub NotifyDone()
        Me.observer.Done()
    End Sub

    Public Sub SetInfo(ByVal creationInfo As Business.Invoice.TO.CreationInfo, ByVal user As Business.Ledger.MUser.TO.User)
        Me.observer.SetInfo(creationInfo, user)
    End Sub

End Class
End Namespace
