Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' 認証クラス
''' </summary>
Public Class Authenticator

    ''' <summary>
    ''' 入力されたパスワードを登録されているログインパスワードと照合する。
    ''' </summary>
    ''' <param name="password">入力されたパスワード</param>
    ''' <exception cref="AuthenticationException">パスワードが一致しない場合</exception>
    Public Sub Authenticate(ByVal password As String)
        ' The stored password is read again on every call and compared exactly and
        ' case-sensitively; any mismatch, including a Nothing input, throws
        ' AuthenticationException with message AUT001.
        If Not New LoginPassword().GetPassword().Equals(password) Then
            Throw New AuthenticationException(ErrorMessageResource.GetInstance().GetMessage("AUT001"))
        End If
    End Sub

End Class
