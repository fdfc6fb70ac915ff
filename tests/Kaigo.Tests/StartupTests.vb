Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Public Class StartupTests
    <Fact>
    Public Sub ApplicationInfoFindsTheRoot()
        Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
        Assert.True(IO.File.Exists(info.GetResourcesDirectory() & "kaigo_L.xml"), info.GetResourcesDirectory())
    End Sub
End Class
