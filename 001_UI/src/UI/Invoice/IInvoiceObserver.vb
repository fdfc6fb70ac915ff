Imports Business.Invoice.TO
Imports Business.Ledger.MUser.TO

Namespace UI.Invoice
''' <summary>
''' Declares the notifications an invoice page observer must handle: page mode, creation info with
''' its user, page transitions, cancellation and completion.
''' </summary>
Public Interface IInvoiceObserver

    ''' <summary>
    ''' Differs from SetInfo only by also taking the page mode.
    ''' </summary>
    Sub SetMode(ByVal mode As PageMode, ByVal creationInfo As CreationInfo, ByVal user As User)
    Sub SetInfo(ByVal creationInfo As CreationInfo, ByVal user As User)
    ''' <summary>
    ''' The transition is NextPage (1) or PrePage (-1).
    ''' </summary>
    Sub SetPage(ByVal transition As PageTransition)
    Sub Cancel()
    Sub Done()

End Interface
End Namespace
