' Contract for handlers that act on a form's closing event arguments.
Namespace UI
Public Interface IMenuClosingHandler
    Sub DoHandle(ByVal e As FormClosingEventArgs)
End Interface
End Namespace
