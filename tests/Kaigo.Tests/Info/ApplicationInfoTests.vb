Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Info

    ''' <summary>
    ''' ApplicationInfo (042): the ini file it writes through KERNEL32.DLL (under Mono the stand-in
    ''' stubs/native/kernel32.c), and the old version's check. The tests put back what they change.
    ''' </summary>
    Public Class ApplicationInfoTests

        <Fact>
        Public Sub SyaFukuKeigenMessageTurnedOffIsWrittenToKaigoLIni()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            Dim path As String = info.GetApplicationDirectory() & "kaigo_l.ini"
            ' The raw bytes are kept so Finally can restore the ini file exactly, encoding and
            ' line endings included, whatever the asserts do.
            Dim original As Byte() = File.ReadAllBytes(path)
            Try
                ' The file gets only the ConfMsg section and another key, so the key asked for is
                ' absent and the getter falls back to "default".
                File.WriteAllText(path, "[ConfMsg]" & vbCrLf & "SupportLimitmsg=ON" & vbCrLf)
                Assert.Equal("default", info.GetSyaFukuKeigenmsg("SyaFukuKeigenmsg1"))

                ' The setter's result must be nonzero; afterwards only key 1 reads "0" and key 2
                ' stays at its default.
                Assert.NotEqual(0, info.SetSyaFukuKeigenmsg("SyaFukuKeigenmsg1"))

                Assert.Equal("0", info.GetSyaFukuKeigenmsg("SyaFukuKeigenmsg1"))
                Assert.Equal("default", info.GetSyaFukuKeigenmsg("SyaFukuKeigenmsg2"))
                ' The write must leave the existing SupportLimitmsg line in place.
                Assert.Contains("SupportLimitmsg=ON" & vbCrLf, File.ReadAllText(path))
            Finally
                File.WriteAllBytes(path, original)
            End Try
        End Sub

        <Fact>
        Public Sub OldVersionTenCountsAsInstalled()
            Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
            ' Kaigo_K is resolved as a folder beside the one GetKaigoPath names, via "..".
            Dim oldRoot As String = Path.GetFullPath(Path.Combine(info.GetKaigoPath(), "..", "Kaigo_K"))
            ' An existing folder stops the test, because Finally deletes this tree recursively.
            Assert.False(Directory.Exists(oldRoot), oldRoot & " is in the way")
            Try
                Dim appDir As String = Directory.CreateDirectory(Path.Combine(oldRoot, "Application")).FullName
                Converter.ConvertManagerTests.MakeOldExe(appDir, New Version(10, 0, 0, 0))

                Assert.True(info.IsInstalledZalvariaVer31())
            Finally
                If Directory.Exists(oldRoot) Then Directory.Delete(oldRoot, True)
            End Try
        End Sub

    End Class

End Namespace
