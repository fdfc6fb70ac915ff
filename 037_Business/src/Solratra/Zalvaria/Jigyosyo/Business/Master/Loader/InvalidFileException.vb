' Exception for a master file rejected as a whole, for example by its name; the second constructor
' keeps the cause as InnerException.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader

	''' <summary>
	''' マスターファイルが不正な場合にスローされる例外クラスです。
	''' </summary>
	''' <remarks>  </remarks>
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
