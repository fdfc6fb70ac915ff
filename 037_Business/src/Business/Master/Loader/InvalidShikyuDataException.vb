' Exception holding only a message and an optional inner cause, with no extra data.
Namespace Business.Master.Loader
Public Class InvalidShikyuDataException
    Inherits Exception


    Public Sub New(ByVal message As String)

        MyBase.New(message)

    End Sub

    Public Sub New(ByVal message As String, ByVal exception As Exception)

        MyBase.New(message, exception)

    End Sub

End Class
End Namespace
