' Exception for an unusable CSV line; GetTokens returns the same split-field array that was passed
' to the constructor, so handlers can log it.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
    ''' <summary>
    ''' CSVデータが不正な場合にスローされる例外クラスです。
    ''' </summary>
    ''' <remarks>  </remarks>
    Public Class InvalidCsvDataException
        Inherits Exception

        Private tokens() As String

        Public Sub New(ByVal message As String, ByVal tokens() As String)
            MyBase.New(message)
            Me.tokens = tokens
        End Sub

        Public Function GetTokens() As String()
            Return Me.tokens
        End Function
    End Class
End Namespace
