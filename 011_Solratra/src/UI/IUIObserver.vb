' Callbacks that UIObservable invokes to refresh the menu, control box and login office.
Namespace UI
Public Interface IUIObserver
    Sub UpdateMenu()
    Sub UpdateControlBox(ByVal enable As Boolean)
    Sub UpdateLoginOffice()
End Interface
End Namespace
