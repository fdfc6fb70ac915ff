' Callbacks that UIObservable invokes to refresh menu, control box and office.
Namespace Solratra.Zalvaria.Jigyosyo.UI
Public Interface IUIObserver

    Sub UpdateMenu()
    Sub UpdateControlBox(ByVal enable As Boolean)
    Sub UpdateLoginOffice()
End Interface
End Namespace
