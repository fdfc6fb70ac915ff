' Exception raised when a CSV record has too few fields. It carries that record's split fields so
' a handler can inspect the line that was rejected.
Namespace Business.Master.Loader
''' -----------------------------------------------------------------------------
''' Project	 : 不正なデータによる例外
''' Class	 : Business.Master.Loader.InvalidCsvDataException
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' CSVファイルにデータ不正の例外
''' </summary>
''' <remarks>
''' 不正なデータをロードした場合にスローされる例外
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class InvalidCsvDataException
    Inherits Exception


    Private tokens() As String


    Public Sub New(ByVal message As String, ByVal tokens() As String)
        MyBase.New(message)
        Me.tokens = tokens
    End Sub

    ''' <summary>
    ''' Returns the same array that was passed to the constructor.
    ''' </summary>
    Public Function GetTokens() As String()

        Return Me.tokens

    End Function


End Class
End Namespace
