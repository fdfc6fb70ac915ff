Imports System.IO
Imports System.Xml
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Info

    ''' <summary>
    ''' ApplicationInfo (042): the kaigo_L.xml values the menu keeps, and the ini files it reads and
    ''' writes through KERNEL32.DLL (under Mono the stand-in stubs/native/kernel32.c).
    ''' Each test puts back what it changes.
    ''' </summary>
    Public Class ApplicationInfoTests

        <Fact>
        Public Sub LoginNoAndOptimizationDateAreSavedInKaigoLXml()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim loginNo As String = info.GetLastLoginNo()
            Dim optimized As String = info.GetLastOptimizationDate()
            Try
                info.SetLastLoginNo("1370000001")
                info.SetLastOptimizationDate("20240531")

                Dim saved As New XmlDocument
                saved.Load(info.GetResourcesDirectory() & "kaigo_L.xml")
                Assert.Equal("1370000001", saved.SelectSingleNode("/kaigo-l/login-info/last-login-no").InnerText)
                Assert.Equal("20240531", saved.SelectSingleNode("/kaigo-l/app-info/optimization-date").InnerText)
                Assert.Equal("1370000001", info.GetLastLoginNo())
            Finally
                info.SetLastLoginNo(loginNo)
                info.SetLastOptimizationDate(optimized)
            End Try
        End Sub

        <Fact>
        Public Sub IniVersionIsReadFromKaigoLVIni()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim path As String = info.GetApplicationDirectory() & "kaigo_l_v.ini"
            Dim original As Byte() = File.ReadAllBytes(path)
            Try
                File.WriteAllText(path, "[Setting]" & vbCrLf & "NoticeFlag=1" & vbCrLf & _
                                        "[ZALVARIA_VER]" & vbCrLf & "ID=2.3.1" & vbCrLf)
                Assert.Equal("2.3.1", info.GetZalvariaIniVersion())
            Finally
                File.WriteAllBytes(path, original)
            End Try
        End Sub

        <Fact>
        Public Sub SyaFukuKeigenMessageTurnedOffIsWrittenToKaigoLIni()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim path As String = info.GetApplicationDirectory() & "kaigo_l.ini"
            Dim original As Byte() = File.ReadAllBytes(path)
            Try
                File.WriteAllText(path, "[ConfMsg]" & vbCrLf & "SupportLimitmsg=ON" & vbCrLf)
                Assert.Equal("default", info.GetSyaFukuKeigenmsg("SyaFukuKeigenmsg1"))

                Assert.NotEqual(0, info.SetSyaFukuKeigenmsg("SyaFukuKeigenmsg1"))

                Assert.Equal("0", info.GetSyaFukuKeigenmsg("SyaFukuKeigenmsg1"))
                Assert.Equal("default", info.GetSyaFukuKeigenmsg("SyaFukuKeigenmsg2"))
                Assert.Contains("SupportLimitmsg=ON" & vbCrLf, File.ReadAllText(path))
            Finally
                File.WriteAllBytes(path, original)
            End Try
        End Sub

    End Class

End Namespace
