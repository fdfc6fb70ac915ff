Imports Solratra.Zalvaria.Jigyosyo.Util.Info

''' <summary>
''' ログインパスワードクラス
''' </summary>
''' <remarks>
''' The password is kept in the login-pw node of kaigo_L.xml through ApplicationInfo, as typed.
''' An empty value means that no password has been set yet (LoginController.HasPassword).
''' </remarks>
Public Class LoginPassword

    ''' <summary>
    ''' ログインパスワードを取得する。
    ''' </summary>
    ''' <returns>ログインパスワード（未設定の場合は空文字）</returns>
    Public Function GetPassword() As String
        Return ApplicationInfo.GetInstance().GetLoginPassword()
    End Function

    ''' <summary>
    ''' ログインパスワードを設定する。
    ''' </summary>
    ''' <param name="password">ログインパスワード</param>
    Public Sub SetPassword(ByVal password As String)
        ApplicationInfo.GetInstance().SetLoginPassword(password)
    End Sub

End Class
