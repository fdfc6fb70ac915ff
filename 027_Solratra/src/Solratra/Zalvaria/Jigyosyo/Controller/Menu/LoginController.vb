' Password handling for login. HasPassword reads the stored password through a new LoginPassword,
' SetPassword stores one, and Authenticate passes the entered password to a new Authenticator.
Imports Solratra.Zalvaria.Jigyosyo.Business.Auth

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Menu
Public Class LoginController

    Public Function HasPassword() As Boolean

        Dim p As LoginPassword = New LoginPassword
        Dim pw As String = p.GetPassword()

        ' Only an exactly empty string counts as having no password; a string of spaces counts as
        ' set.
        If Not pw.Equals("") Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Sub SetPassword(ByVal password As String)

        Dim p As LoginPassword = New LoginPassword
        p.SetPassword(password)

    End Sub

    Public Sub Authenticate(ByVal password As String)

        Dim a As Authenticator = New Authenticator()
        a.Authenticate(password)

    End Sub

End Class
End Namespace
