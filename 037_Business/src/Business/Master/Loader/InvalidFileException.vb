' Exception for a file rejected by its name, thrown by the loaders' CheckMasterFile when the
' prefix does not match. The second constructor keeps an underlying cause as InnerException.
Namespace Business.Master.Loader
''' -----------------------------------------------------------------------------
''' Project	 : 不正なファイルによる例外
''' Class	 : Business.Master.Loader.InvalidFileException
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' 不正なファイルによる例外
''' </summary>
''' -----------------------------------------------------------------------------
Public Class InvalidFileException
    Inherits Exception

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal message As String, ByVal exception As Exception)
        MyBase.New(message, exception)
    End Sub

End Class
End Namespace
