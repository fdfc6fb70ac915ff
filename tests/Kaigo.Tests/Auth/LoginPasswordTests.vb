Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Auth

Namespace Auth

    ''' <summary>
    ''' The first password, the login and the password change (J2, J3, J41) as LoginController
    ''' calls them: LoginPassword.GetPassword/SetPassword and Authenticator.Authenticate on the
    ''' login-pw of kaigo_L.xml. The password found there before the test is put back after it.
    ''' </summary>
    Public Class LoginPasswordTests

        <Fact>
        Public Sub SetThePasswordAndAuthenticateWithTheRightAndAWrongOne()
            Foundation.UseApplicationDirectory()
            Dim before As String = New LoginPassword().GetPassword()
            Try
                Call New LoginPassword().SetPassword("abcd1234")

                Assert.Equal("abcd1234", New LoginPassword().GetPassword())
                Call New Authenticator().Authenticate("abcd1234")
                Assert.Throws(Of AuthenticationException)(Sub() Call New Authenticator().Authenticate("abcd1235"))
                Assert.Throws(Of AuthenticationException)(Sub() Call New Authenticator().Authenticate(""))
            Finally
                Call New LoginPassword().SetPassword(before)
            End Try
        End Sub

    End Class

End Namespace
