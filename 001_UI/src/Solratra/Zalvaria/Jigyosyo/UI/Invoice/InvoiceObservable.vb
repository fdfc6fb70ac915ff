' Relays page transitions, mode changes, cancel and done signals to one registered
' IInvoiceObserver, so senders never reference the observer directly.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Public Class InvoiceObservable

        ''' <summary>
        ''' Holds at most one observer; SetObserver replaces any earlier one.
        ''' </summary>
        Private observer As IInvoiceObserver

        Public Sub SetObserver(ByVal observer As IInvoiceObserver)
            Me.observer = observer
        End Sub

        Public Sub RemoveObserver()
            Me.observer = Nothing
        End Sub

        Public Sub NotifyNextPage(ByVal pageTransition As PageTransition)
            ' Each Notify call needs an observer set first; after RemoveObserver it throws
            ' NullReferenceException.
            Me.observer.SetPage(pageTransition)
        End Sub

        Public Sub NotifyMode(ByVal mode As PageMode, ByVal creationInfo As CreationInfo, ByVal user As User)
            Me.observer.SetMode(mode, creationInfo, user)
        End Sub

        Public Sub NotifyCancel()
            Me.observer.Cancel()
        End Sub

        Public Sub NotifyDone()
            Me.observer.Done()
        End Sub
    End Class
End Namespace
