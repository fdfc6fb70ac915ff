' Exception for an inconsistency in supply flags found while loading; it carries only a message
' and, optionally, an inner exception.
Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
    ''' <summary>
    ''' ロード処理で支給フラグに矛盾を検知した場合にスローされる例外クラスです。
    ''' </summary>
    ''' <remarks>  </remarks>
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
